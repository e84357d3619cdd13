<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class PriceTierSelectSiteSubscription
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvSites = New System.Windows.Forms.DataGridView()
        Me.lblSitePriceTier = New System.Windows.Forms.Label()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.lblDescriptionInformation = New System.Windows.Forms.Label()
        Me.cboSiteGroups = New System.Windows.Forms.ComboBox()
        Me.cboPriceTiers = New System.Windows.Forms.ComboBox()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SiteNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SiteName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboPriceTier = New TorreTo.Shell.Wizard.WizardComboBoxColumn()
        Me.SiteGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvSites, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.dgvSites.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SiteNumber, Me.SiteName, Me.cboPriceTier, Me.SiteGroup})
        Me.dgvSites.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvSites.Location = New System.Drawing.Point(3, 62)
        Me.dgvSites.Name = "dgvSites"
        Me.dgvSites.RowHeadersVisible = False
        Me.dgvSites.Size = New System.Drawing.Size(727, 434)
        Me.dgvSites.TabIndex = 1
        '
        'lblSitePriceTier
        '
        Me.lblSitePriceTier.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSitePriceTier.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSitePriceTier.Location = New System.Drawing.Point(0, 0)
        Me.lblSitePriceTier.Name = "lblSitePriceTier"
        Me.lblSitePriceTier.Size = New System.Drawing.Size(733, 15)
        Me.lblSitePriceTier.TabIndex = 0
        Me.lblSitePriceTier.Text = "{Set at RUNTIME}"
        Me.lblSitePriceTier.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(0, 576)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(730, 50)
        Me.lblErrorMessage.TabIndex = 2
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'lblDescriptionInformation
        '
        Me.lblDescriptionInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescriptionInformation.Location = New System.Drawing.Point(3, 526)
        Me.lblDescriptionInformation.Name = "lblDescriptionInformation"
        Me.lblDescriptionInformation.Size = New System.Drawing.Size(727, 50)
        Me.lblDescriptionInformation.TabIndex = 6
        Me.lblDescriptionInformation.Text = "{Set at RUNTIME}"
        '
        'cboSiteGroups
        '
        Me.cboSiteGroups.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSiteGroups.DropDownHeight = 200
        Me.cboSiteGroups.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSiteGroups.FormattingEnabled = True
        Me.cboSiteGroups.IntegralHeight = False
        Me.cboSiteGroups.Location = New System.Drawing.Point(3, 33)
        Me.cboSiteGroups.MaxDropDownItems = 30
        Me.cboSiteGroups.Name = "cboSiteGroups"
        Me.cboSiteGroups.Size = New System.Drawing.Size(406, 23)
        Me.cboSiteGroups.TabIndex = 11
        '
        'cboPriceTiers
        '
        Me.cboPriceTiers.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPriceTiers.DropDownHeight = 200
        Me.cboPriceTiers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPriceTiers.FormattingEnabled = True
        Me.cboPriceTiers.IntegralHeight = False
        Me.cboPriceTiers.Location = New System.Drawing.Point(415, 33)
        Me.cboPriceTiers.MaxDropDownItems = 30
        Me.cboPriceTiers.Name = "cboPriceTiers"
        Me.cboPriceTiers.Size = New System.Drawing.Size(312, 23)
        Me.cboPriceTiers.TabIndex = 12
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
        Me.DataGridViewTextBoxColumn2.Width = 422
        '
        'DataGridViewComboBoxColumn1
        '
        Me.DataGridViewComboBoxColumn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewComboBoxColumn1.HeaderText = "Price Tier "
        Me.DataGridViewComboBoxColumn1.MaxDropDownItems = 50
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        Me.DataGridViewComboBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewComboBoxColumn1.ToolTipText = "Select Price Tier for each Site."
        Me.DataGridViewComboBoxColumn1.Width = 304
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Description"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'SiteNumber
        '
        Me.SiteNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.SiteNumber.FillWeight = 60.9137!
        Me.SiteNumber.HeaderText = "Number"
        Me.SiteNumber.Name = "SiteNumber"
        Me.SiteNumber.ReadOnly = True
        Me.SiteNumber.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SiteNumber.Visible = False
        '
        'SiteName
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Gainsboro
        Me.SiteName.DefaultCellStyle = DataGridViewCellStyle2
        Me.SiteName.FillWeight = 139.0863!
        Me.SiteName.HeaderText = "Site Name"
        Me.SiteName.Name = "SiteName"
        Me.SiteName.ReadOnly = True
        '
        'cboPriceTier
        '
        Me.cboPriceTier.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboPriceTier.HeaderText = "Price Tier "
        Me.cboPriceTier.MaxDropDownItems = 50
        Me.cboPriceTier.Name = "cboPriceTier"
        Me.cboPriceTier.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cboPriceTier.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.cboPriceTier.ToolTipText = "Select Price Tier for each Site."
        '
        'SiteGroup
        '
        Me.SiteGroup.HeaderText = "Group"
        Me.SiteGroup.Name = "SiteGroup"
        Me.SiteGroup.ReadOnly = True
        Me.SiteGroup.Visible = False
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "City"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Visible = False
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "State"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Visible = False
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Group"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Visible = False
        Me.DataGridViewTextBoxColumn6.Width = 214
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "SiteGroupName"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Visible = False
        '
        'PriceTierSelectSiteSubscription
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cboPriceTiers)
        Me.Controls.Add(Me.cboSiteGroups)
        Me.Controls.Add(Me.lblDescriptionInformation)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblSitePriceTier)
        Me.Controls.Add(Me.dgvSites)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "PriceTierSelectSiteSubscription"
        Me.Size = New System.Drawing.Size(733, 636)
        CType(Me.dgvSites, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvSites As System.Windows.Forms.DataGridView
    Friend WithEvents lblSitePriceTier As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblDescriptionInformation As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewComboBoxColumn1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboSiteGroups As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboPriceTiers As System.Windows.Forms.ComboBox
    Friend WithEvents SiteNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SiteName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboPriceTier As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents SiteGroup As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
