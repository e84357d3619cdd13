<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ScreenTierGroupEnterScreenTiers
    Inherits TorreTo.Shell.Wizard.WizardPage

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDescriptionInformation = New System.Windows.Forms.Label()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.lblScreenTiers = New System.Windows.Forms.Label()
        Me.dgvScreenTiers = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmnDisabled = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.clmnId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvScreenTiers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDescriptionInformation
        '
        Me.lblDescriptionInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescriptionInformation.Location = New System.Drawing.Point(3, 216)
        Me.lblDescriptionInformation.Name = "lblDescriptionInformation"
        Me.lblDescriptionInformation.Size = New System.Drawing.Size(545, 50)
        Me.lblDescriptionInformation.TabIndex = 6
        Me.lblDescriptionInformation.Text = "Enter the screen tiers that will be available for this group.  You may also turn " & _
            "them on and off." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Please note that it is n" & _
            "ot allowed to make a screen tier disabled if a site is added to the screen tiers."
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 266)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(545, 50)
        Me.lblErrorMessage.TabIndex = 7
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'lblScreenTiers
        '
        Me.lblScreenTiers.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblScreenTiers.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScreenTiers.Location = New System.Drawing.Point(0, 0)
        Me.lblScreenTiers.Name = "lblScreenTiers"
        Me.lblScreenTiers.Size = New System.Drawing.Size(551, 15)
        Me.lblScreenTiers.TabIndex = 4
        Me.lblScreenTiers.Text = "Enter Screen Tiers for this group"
        Me.lblScreenTiers.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvScreenTiers
        '
        Me.dgvScreenTiers.AllowUserToResizeRows = False
        Me.dgvScreenTiers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvScreenTiers.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvScreenTiers.BackgroundColor = System.Drawing.Color.White
        Me.dgvScreenTiers.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvScreenTiers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvScreenTiers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmnName, Me.clmnDescription, Me.clmnDisabled, Me.clmnId})
        Me.dgvScreenTiers.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvScreenTiers.Location = New System.Drawing.Point(3, 18)
        Me.dgvScreenTiers.Name = "dgvScreenTiers"
        Me.dgvScreenTiers.RowHeadersVisible = False
        Me.dgvScreenTiers.Size = New System.Drawing.Size(545, 195)
        Me.dgvScreenTiers.TabIndex = 5
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn1.FillWeight = 151.4213!
        Me.DataGridViewTextBoxColumn1.HeaderText = "Screen Tier Name"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 150
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.FillWeight = 151.4213!
        Me.DataGridViewTextBoxColumn2.HeaderText = "Screen Tier Description"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewCheckBoxColumn1.FillWeight = 77.15736!
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Disabled"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Width = 80
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "ScreenTierId"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'clmnName
        '
        Me.clmnName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.clmnName.FillWeight = 151.4213!
        Me.clmnName.HeaderText = "Screen Tier Name"
        Me.clmnName.Name = "clmnName"
        Me.clmnName.Width = 150
        '
        'clmnDescription
        '
        Me.clmnDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmnDescription.FillWeight = 151.4213!
        Me.clmnDescription.HeaderText = "Screen Tier Description"
        Me.clmnDescription.Name = "clmnDescription"
        '
        'clmnDisabled
        '
        Me.clmnDisabled.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.clmnDisabled.FillWeight = 77.15736!
        Me.clmnDisabled.HeaderText = "Disabled"
        Me.clmnDisabled.Name = "clmnDisabled"
        Me.clmnDisabled.Width = 80
        '
        'clmnId
        '
        Me.clmnId.HeaderText = "ScreenTierId"
        Me.clmnId.Name = "clmnId"
        Me.clmnId.ReadOnly = True
        Me.clmnId.Visible = False
        '
        'ScreenTierGroupEnterScreenTiers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblDescriptionInformation)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblScreenTiers)
        Me.Controls.Add(Me.dgvScreenTiers)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ScreenTierGroupEnterScreenTiers"
        Me.Size = New System.Drawing.Size(551, 316)
        CType(Me.dgvScreenTiers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDescriptionInformation As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblScreenTiers As System.Windows.Forms.Label
    Friend WithEvents dgvScreenTiers As System.Windows.Forms.DataGridView
    Friend WithEvents clmnName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmnDisabled As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents clmnId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
