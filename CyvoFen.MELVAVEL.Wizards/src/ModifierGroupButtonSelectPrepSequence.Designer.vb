<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModifierGroupButtonSelectPrepSequence
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    'Form overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lnkHelpLink = New System.Windows.Forms.LinkLabel()
        Me.lblInformation = New System.Windows.Forms.Label()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.dgvPrepOverride = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ModGroupButtonID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ButtonName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ButtonDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboPrepSequence = New System.Windows.Forms.DataGridViewComboBoxColumn()
        CType(Me.dgvPrepOverride, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lnkHelpLink
        '
        Me.lnkHelpLink.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpLink.Location = New System.Drawing.Point(0, 474)
        Me.lnkHelpLink.Name = "lnkHelpLink"
        Me.lnkHelpLink.Size = New System.Drawing.Size(712, 15)
        Me.lnkHelpLink.TabIndex = 4
        Me.lnkHelpLink.TabStop = True
        Me.lnkHelpLink.Text = "What should I do?"
        Me.lnkHelpLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInformation
        '
        Me.lblInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInformation.Location = New System.Drawing.Point(3, 57)
        Me.lblInformation.Name = "lblInformation"
        Me.lblInformation.Size = New System.Drawing.Size(706, 35)
        Me.lblInformation.TabIndex = 2
        Me.lblInformation.Text = "Select the Modifier Group Prep Sequence from the drop down menu. This overrides t" & _
            "he default prep Sequence. Items are routed to printers based on their prep Sequen" & _
            "ce. "
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(0, 151)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(709, 50)
        Me.lblErrorMessage.TabIndex = 3
        Me.lblErrorMessage.Visible = False
        '
        'dgvPrepOverride
        '
        Me.dgvPrepOverride.AllowUserToAddRows = False
        Me.dgvPrepOverride.AllowUserToDeleteRows = False
        Me.dgvPrepOverride.AllowUserToResizeRows = False
        Me.dgvPrepOverride.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPrepOverride.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPrepOverride.BackgroundColor = System.Drawing.Color.White
        Me.dgvPrepOverride.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPrepOverride.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPrepOverride.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ModGroupButtonID, Me.ButtonName, Me.ButtonDescription, Me.cboPrepSequence})
        Me.dgvPrepOverride.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvPrepOverride.Location = New System.Drawing.Point(0, 147)
        Me.dgvPrepOverride.Name = "dgvPrepOverride"
        Me.dgvPrepOverride.RowHeadersVisible = False
        Me.dgvPrepOverride.Size = New System.Drawing.Size(709, 298)
        Me.dgvPrepOverride.TabIndex = 5
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn1.FillWeight = 60.9137!
        Me.DataGridViewTextBoxColumn1.HeaderText = "Number"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn2.FillWeight = 139.0863!
        Me.DataGridViewTextBoxColumn2.HeaderText = "Site Name"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 260
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.FillWeight = 60.9137!
        Me.DataGridViewTextBoxColumn3.HeaderText = "SiteGroupNumber"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn4.FillWeight = 139.0863!
        Me.DataGridViewTextBoxColumn4.HeaderText = "Site Group Name"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 261
        '
        'DataGridViewComboBoxColumn1
        '
        Me.DataGridViewComboBoxColumn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewComboBoxColumn1.HeaderText = "Prep Sequence"
        Me.DataGridViewComboBoxColumn1.MaxDropDownItems = 50
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        Me.DataGridViewComboBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewComboBoxColumn1.ToolTipText = "Select Prep Sequence for each Site to override default Prep Sequence."
        Me.DataGridViewComboBoxColumn1.Width = 187
        '
        'ModGroupButtonID
        '
        Me.ModGroupButtonID.HeaderText = "ModifierGroupButtonID"
        Me.ModGroupButtonID.Name = "ModGroupButtonID"
        Me.ModGroupButtonID.Visible = False
        '
        'ButtonName
        '
        Me.ButtonName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonName.DefaultCellStyle = DataGridViewCellStyle2
        Me.ButtonName.FillWeight = 117.5341!
        Me.ButtonName.HeaderText = "Button Name"
        Me.ButtonName.Name = "ButtonName"
        Me.ButtonName.ReadOnly = True
        '
        'ButtonDescription
        '
        Me.ButtonDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ButtonDescription.FillWeight = 122.8497!
        Me.ButtonDescription.HeaderText = "Button Description"
        Me.ButtonDescription.Name = "ButtonDescription"
        '
        'cboPrepSequence
        '
        Me.cboPrepSequence.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cboPrepSequence.FillWeight = 121.3636!
        Me.cboPrepSequence.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboPrepSequence.HeaderText = "Prep Sequence"
        Me.cboPrepSequence.MaxDropDownItems = 56
        Me.cboPrepSequence.Name = "cboPrepSequence"
        Me.cboPrepSequence.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cboPrepSequence.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.cboPrepSequence.ToolTipText = "Select Prep Sequence for each Site to override default Prep Sequence."
        '
        'ModifierGroupButtonSelectPrepSequence
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.dgvPrepOverride)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblInformation)
        Me.Controls.Add(Me.lnkHelpLink)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ModifierGroupButtonSelectPrepSequence"
        Me.Size = New System.Drawing.Size(712, 489)
        CType(Me.dgvPrepOverride, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkHelpLink As System.Windows.Forms.LinkLabel
    Friend WithEvents lblInformation As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents dgvPrepOverride As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewComboBoxColumn1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ModGroupButtonID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboPrepSequence As System.Windows.Forms.DataGridViewComboBoxColumn

End Class
