<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScreenTierGroupConfigureSites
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblDescriptionInformation = New System.Windows.Forms.Label()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.lblScreenTier = New System.Windows.Forms.Label()
        Me.dgvSites = New System.Windows.Forms.DataGridView()
        Me.clmnName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboScreenTiers = New TorreTo.Shell.Wizard.WizardComboBoxColumn()
        Me.clmnId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvSites, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDescriptionInformation
        '
        Me.lblDescriptionInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescriptionInformation.Location = New System.Drawing.Point(3, 246)
        Me.lblDescriptionInformation.Name = "lblDescriptionInformation"
        Me.lblDescriptionInformation.Size = New System.Drawing.Size(461, 50)
        Me.lblDescriptionInformation.TabIndex = 6
        Me.lblDescriptionInformation.Text = "Sites can only subscribe to one screen tier from this group at a time. You can ma" & _
            "nage what screen tier a site subscribes to from this screen or in the sites wizar" & _
            "d."
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 296)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(461, 50)
        Me.lblErrorMessage.TabIndex = 7
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'lblScreenTier
        '
        Me.lblScreenTier.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblScreenTier.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScreenTier.Location = New System.Drawing.Point(0, 0)
        Me.lblScreenTier.Name = "lblScreenTier"
        Me.lblScreenTier.Size = New System.Drawing.Size(467, 15)
        Me.lblScreenTier.TabIndex = 4
        Me.lblScreenTier.Text = "Subscribe a site to a different screen tier from the drop down menu "
        Me.lblScreenTier.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvSites
        '
        Me.dgvSites.AllowUserToAddRows = False
        Me.dgvSites.AllowUserToDeleteRows = False
        Me.dgvSites.AllowUserToResizeRows = False
        Me.dgvSites.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSites.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvSites.BackgroundColor = System.Drawing.Color.White
        Me.dgvSites.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvSites.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSites.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmnName, Me.cboScreenTiers, Me.clmnId})
        Me.dgvSites.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvSites.Location = New System.Drawing.Point(3, 18)
        Me.dgvSites.Name = "dgvSites"
        Me.dgvSites.RowHeadersVisible = False
        Me.dgvSites.Size = New System.Drawing.Size(461, 225)
        Me.dgvSites.TabIndex = 5
        '
        'clmnName
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        Me.clmnName.DefaultCellStyle = DataGridViewCellStyle1
        Me.clmnName.FillWeight = 140.0!
        Me.clmnName.HeaderText = "Site Name"
        Me.clmnName.Name = "clmnName"
        Me.clmnName.ReadOnly = True
        '
        'cboScreenTiers
        '
        Me.cboScreenTiers.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboScreenTiers.HeaderText = "Screen Tier"
        Me.cboScreenTiers.MaxDropDownItems = 50
        Me.cboScreenTiers.Name = "cboScreenTiers"
        Me.cboScreenTiers.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cboScreenTiers.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.cboScreenTiers.ToolTipText = "Select a Screen Tier for each Site."
        '
        'clmnId
        '
        Me.clmnId.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmnId.FillWeight = 60.9137!
        Me.clmnId.HeaderText = "Site Id"
        Me.clmnId.Name = "clmnId"
        Me.clmnId.ReadOnly = True
        Me.clmnId.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clmnId.Visible = False
        '
        'ScreenTierGroupConfigureSites
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblDescriptionInformation)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblScreenTier)
        Me.Controls.Add(Me.dgvSites)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ScreenTierGroupConfigureSites"
        Me.Size = New System.Drawing.Size(467, 346)
        CType(Me.dgvSites, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDescriptionInformation As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblScreenTier As System.Windows.Forms.Label
    Friend WithEvents dgvSites As System.Windows.Forms.DataGridView
    Friend WithEvents clmnName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboScreenTiers As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents clmnId As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
