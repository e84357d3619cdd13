<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ButtonSelectPrepCategory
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lnkHelpLink = New System.Windows.Forms.LinkLabel()
        Me.lblHeaderText = New System.Windows.Forms.Label()
        Me.lblInformation = New System.Windows.Forms.Label()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.cmbPrepCategories = New System.Windows.Forms.ComboBox()
        Me.dgvPrepOverride = New System.Windows.Forms.DataGridView()
        Me.cmbSiteGroup = New System.Windows.Forms.ComboBox()
        Me.txtSearchWords = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblItem = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewComboBoxColumn2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.pnlManagePrepCategories = New System.Windows.Forms.Panel()
        Me.cmdManagePrepCategories = New TorreTo.Shell.CommandButton()
        Me.pnlViewSitePrepCategoryMapping = New System.Windows.Forms.Panel()
        Me.cmdViewSitePrepCategoryMapping = New TorreTo.Shell.CommandButton()
        Me.SiteNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SiteName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SiteDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SiteGroupNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SiteGroupName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboPrepCategory = New TorreTo.Shell.Wizard.WizardComboBoxColumn()
        Me.PrepCategoryHidden = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CategoryNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SitePrepCategoryName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvPrepOverride, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlManagePrepCategories.SuspendLayout()
        Me.pnlViewSitePrepCategoryMapping.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkHelpLink
        '
        Me.lnkHelpLink.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpLink.Location = New System.Drawing.Point(0, 541)
        Me.lnkHelpLink.Name = "lnkHelpLink"
        Me.lnkHelpLink.Size = New System.Drawing.Size(740, 15)
        Me.lnkHelpLink.TabIndex = 4
        Me.lnkHelpLink.TabStop = True
        Me.lnkHelpLink.Text = "What should I do?"
        Me.lnkHelpLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHeaderText
        '
        Me.lblHeaderText.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeaderText.Location = New System.Drawing.Point(0, 0)
        Me.lblHeaderText.Name = "lblHeaderText"
        Me.lblHeaderText.Size = New System.Drawing.Size(740, 15)
        Me.lblHeaderText.TabIndex = 0
        Me.lblHeaderText.Text = "Default Prep Category"
        Me.lblHeaderText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInformation
        '
        Me.lblInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInformation.Location = New System.Drawing.Point(3, 57)
        Me.lblInformation.Name = "lblInformation"
        Me.lblInformation.Size = New System.Drawing.Size(734, 35)
        Me.lblInformation.TabIndex = 2
        Me.lblInformation.Text = "Select the site level prep category from the drop down menu. This overrides the d" & _
            "efault prep category. Items are routed to printers based on their prep category. "
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(0, 151)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(737, 50)
        Me.lblErrorMessage.TabIndex = 3
        Me.lblErrorMessage.Visible = False
        '
        'cmbPrepCategories
        '
        Me.cmbPrepCategories.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPrepCategories.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrepCategories.FormattingEnabled = True
        Me.cmbPrepCategories.Location = New System.Drawing.Point(3, 18)
        Me.cmbPrepCategories.Name = "cmbPrepCategories"
        Me.cmbPrepCategories.Size = New System.Drawing.Size(734, 23)
        Me.cmbPrepCategories.TabIndex = 1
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
        Me.dgvPrepOverride.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SiteNumber, Me.SiteName, Me.SiteDescription, Me.SiteGroupNumber, Me.SiteGroupName, Me.cboPrepCategory, Me.PrepCategoryHidden, Me.CategoryNumber, Me.SitePrepCategoryName})
        Me.dgvPrepOverride.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvPrepOverride.Location = New System.Drawing.Point(0, 147)
        Me.dgvPrepOverride.Name = "dgvPrepOverride"
        Me.dgvPrepOverride.RowHeadersVisible = False
        Me.dgvPrepOverride.Size = New System.Drawing.Size(737, 302)
        Me.dgvPrepOverride.TabIndex = 5
        '
        'cmbSiteGroup
        '
        Me.cmbSiteGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSiteGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSiteGroup.FormattingEnabled = True
        Me.cmbSiteGroup.Location = New System.Drawing.Point(520, 117)
        Me.cmbSiteGroup.Name = "cmbSiteGroup"
        Me.cmbSiteGroup.Size = New System.Drawing.Size(214, 23)
        Me.cmbSiteGroup.TabIndex = 8
        '
        'txtSearchWords
        '
        Me.txtSearchWords.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchWords.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtSearchWords.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        '
        '
        '
        Me.txtSearchWords.Border.Class = "TextBoxBorder"
        Me.txtSearchWords.Location = New System.Drawing.Point(0, 118)
        Me.txtSearchWords.MaxLength = 254
        Me.txtSearchWords.Name = "txtSearchWords"
        Me.txtSearchWords.Size = New System.Drawing.Size(514, 23)
        Me.txtSearchWords.TabIndex = 7
        '
        'lblItem
        '
        Me.lblItem.Location = New System.Drawing.Point(3, 103)
        Me.lblItem.Name = "lblItem"
        Me.lblItem.Size = New System.Drawing.Size(352, 15)
        Me.lblItem.TabIndex = 6
        Me.lblItem.Text = "Search by site name"
        Me.lblItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn1.FillWeight = 60.9137!
        Me.DataGridViewTextBoxColumn1.HeaderText = "Number"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 5
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Gainsboro
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn2.FillWeight = 139.0863!
        Me.DataGridViewTextBoxColumn2.HeaderText = "Site Name"
        Me.DataGridViewTextBoxColumn2.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.FillWeight = 60.9137!
        Me.DataGridViewTextBoxColumn3.HeaderText = "SiteGroupNumber"
        Me.DataGridViewTextBoxColumn3.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn4.FillWeight = 139.0863!
        Me.DataGridViewTextBoxColumn4.HeaderText = "Site Group Name"
        Me.DataGridViewTextBoxColumn4.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn4.Visible = False
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Gainsboro
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn5.FillWeight = 118.9363!
        Me.DataGridViewTextBoxColumn5.HeaderText = "Site Group Name"
        Me.DataGridViewTextBoxColumn5.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewComboBoxColumn1
        '
        Me.DataGridViewComboBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewComboBoxColumn1.FillWeight = 119.7061!
        Me.DataGridViewComboBoxColumn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewComboBoxColumn1.HeaderText = "Prep Category"
        Me.DataGridViewComboBoxColumn1.MaxDropDownItems = 50
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        Me.DataGridViewComboBoxColumn1.ReadOnly = True
        Me.DataGridViewComboBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewComboBoxColumn1.ToolTipText = "Select Prep Category for each Site to override default Prep Category."
        Me.DataGridViewComboBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn6.HeaderText = "Site Prep Category"
        Me.DataGridViewTextBoxColumn6.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn6.Visible = False
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn7.HeaderText = "Site Prep Category"
        Me.DataGridViewTextBoxColumn7.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn7.Visible = False
        Me.DataGridViewTextBoxColumn7.Width = 190
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn8.HeaderText = "Site Prep Category"
        Me.DataGridViewTextBoxColumn8.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn8.Visible = False
        Me.DataGridViewTextBoxColumn8.Width = 190
        '
        'DataGridViewComboBoxColumn2
        '
        Me.DataGridViewComboBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewComboBoxColumn2.FillWeight = 119.7061!
        Me.DataGridViewComboBoxColumn2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewComboBoxColumn2.HeaderText = "Prep Category"
        Me.DataGridViewComboBoxColumn2.MaxDropDownItems = 50
        Me.DataGridViewComboBoxColumn2.Name = "DataGridViewComboBoxColumn2"
        Me.DataGridViewComboBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewComboBoxColumn2.ToolTipText = "Select Prep Category for each Site to override default Prep Category."
        '
        'pnlManagePrepCategories
        '
        Me.pnlManagePrepCategories.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pnlManagePrepCategories.Controls.Add(Me.cmdManagePrepCategories)
        Me.pnlManagePrepCategories.Location = New System.Drawing.Point(0, 459)
        Me.pnlManagePrepCategories.Name = "pnlManagePrepCategories"
        Me.pnlManagePrepCategories.Size = New System.Drawing.Size(360, 64)
        Me.pnlManagePrepCategories.TabIndex = 11
        '
        'cmdManagePrepCategories
        '
        Me.cmdManagePrepCategories.AccessibleDescription = ""
        Me.cmdManagePrepCategories.BackColor = System.Drawing.Color.White
        Me.cmdManagePrepCategories.ClickImage = Nothing
        Me.cmdManagePrepCategories.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdManagePrepCategories.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManagePrepCategories.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManagePrepCategories.Image = Nothing
        Me.cmdManagePrepCategories.Location = New System.Drawing.Point(0, 0)
        Me.cmdManagePrepCategories.Name = "cmdManagePrepCategories"
        Me.cmdManagePrepCategories.Size = New System.Drawing.Size(360, 64)
        Me.cmdManagePrepCategories.TabIndex = 10
        Me.cmdManagePrepCategories.Text = "Manage site prep categories"
        Me.cmdManagePrepCategories.Visible = False
        '
        'pnlViewSitePrepCategoryMapping
        '
        Me.pnlViewSitePrepCategoryMapping.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pnlViewSitePrepCategoryMapping.Controls.Add(Me.cmdViewSitePrepCategoryMapping)
        Me.pnlViewSitePrepCategoryMapping.Location = New System.Drawing.Point(377, 459)
        Me.pnlViewSitePrepCategoryMapping.Name = "pnlViewSitePrepCategoryMapping"
        Me.pnlViewSitePrepCategoryMapping.Size = New System.Drawing.Size(360, 64)
        Me.pnlViewSitePrepCategoryMapping.TabIndex = 12
        '
        'cmdViewSitePrepCategoryMapping
        '
        Me.cmdViewSitePrepCategoryMapping.BackColor = System.Drawing.Color.White
        Me.cmdViewSitePrepCategoryMapping.ClickImage = Nothing
        Me.cmdViewSitePrepCategoryMapping.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdViewSitePrepCategoryMapping.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdViewSitePrepCategoryMapping.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdViewSitePrepCategoryMapping.Image = Nothing
        Me.cmdViewSitePrepCategoryMapping.Location = New System.Drawing.Point(0, 0)
        Me.cmdViewSitePrepCategoryMapping.Name = "cmdViewSitePrepCategoryMapping"
        Me.cmdViewSitePrepCategoryMapping.Size = New System.Drawing.Size(360, 64)
        Me.cmdViewSitePrepCategoryMapping.TabIndex = 11
        Me.cmdViewSitePrepCategoryMapping.Text = "View prep category mapping"
        Me.cmdViewSitePrepCategoryMapping.Visible = False
        '
        'SiteNumber
        '
        Me.SiteNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SiteNumber.FillWeight = 60.9137!
        Me.SiteNumber.HeaderText = "Site #"
        Me.SiteNumber.MaxInputLength = 5
        Me.SiteNumber.Name = "SiteNumber"
        Me.SiteNumber.ReadOnly = True
        Me.SiteNumber.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SiteNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.SiteNumber.Width = 75
        '
        'SiteName
        '
        Me.SiteName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        Me.SiteName.DefaultCellStyle = DataGridViewCellStyle1
        Me.SiteName.FillWeight = 17.57335!
        Me.SiteName.HeaderText = "Site Name"
        Me.SiteName.MaxInputLength = 30
        Me.SiteName.Name = "SiteName"
        Me.SiteName.ReadOnly = True
        Me.SiteName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'SiteDescription
        '
        Me.SiteDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.SiteDescription.FillWeight = 17.41047!
        Me.SiteDescription.HeaderText = "Site Description"
        Me.SiteDescription.MaxInputLength = 30
        Me.SiteDescription.Name = "SiteDescription"
        Me.SiteDescription.ReadOnly = True
        Me.SiteDescription.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'SiteGroupNumber
        '
        Me.SiteGroupNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SiteGroupNumber.FillWeight = 60.9137!
        Me.SiteGroupNumber.HeaderText = "SiteGroupNumber"
        Me.SiteGroupNumber.MaxInputLength = 30
        Me.SiteGroupNumber.Name = "SiteGroupNumber"
        Me.SiteGroupNumber.ReadOnly = True
        Me.SiteGroupNumber.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SiteGroupNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.SiteGroupNumber.Visible = False
        Me.SiteGroupNumber.Width = 50
        '
        'SiteGroupName
        '
        Me.SiteGroupName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Gainsboro
        Me.SiteGroupName.DefaultCellStyle = DataGridViewCellStyle2
        Me.SiteGroupName.FillWeight = 17.37086!
        Me.SiteGroupName.HeaderText = "Site Group Name"
        Me.SiteGroupName.MaxInputLength = 30
        Me.SiteGroupName.Name = "SiteGroupName"
        Me.SiteGroupName.ReadOnly = True
        Me.SiteGroupName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'cboPrepCategory
        '
        Me.cboPrepCategory.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.cboPrepCategory.FillWeight = 425.8179!
        Me.cboPrepCategory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboPrepCategory.HeaderText = "Prep Category"
        Me.cboPrepCategory.MaxDropDownItems = 20
        Me.cboPrepCategory.Name = "cboPrepCategory"
        Me.cboPrepCategory.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cboPrepCategory.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.cboPrepCategory.ToolTipText = "Select Prep Category for each Site to override default Prep Category."
        Me.cboPrepCategory.Width = 190
        '
        'PrepCategoryHidden
        '
        Me.PrepCategoryHidden.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.PrepCategoryHidden.HeaderText = "Prep Category Hidden"
        Me.PrepCategoryHidden.Name = "PrepCategoryHidden"
        Me.PrepCategoryHidden.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PrepCategoryHidden.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.PrepCategoryHidden.Visible = False
        Me.PrepCategoryHidden.Width = 152
        '
        'CategoryNumber
        '
        Me.CategoryNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.CategoryNumber.HeaderText = "#"
        Me.CategoryNumber.Name = "CategoryNumber"
        Me.CategoryNumber.ReadOnly = True
        Me.CategoryNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.CategoryNumber.Width = 39
        '
        'SitePrepCategoryName
        '
        Me.SitePrepCategoryName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SitePrepCategoryName.HeaderText = "Site Prep Category"
        Me.SitePrepCategoryName.MaxInputLength = 30
        Me.SitePrepCategoryName.Name = "SitePrepCategoryName"
        Me.SitePrepCategoryName.ReadOnly = True
        Me.SitePrepCategoryName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SitePrepCategoryName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.SitePrepCategoryName.Visible = False
        Me.SitePrepCategoryName.Width = 140
        '
        'ButtonSelectPrepCategory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.pnlViewSitePrepCategoryMapping)
        Me.Controls.Add(Me.pnlManagePrepCategories)
        Me.Controls.Add(Me.cmbSiteGroup)
        Me.Controls.Add(Me.txtSearchWords)
        Me.Controls.Add(Me.lblItem)
        Me.Controls.Add(Me.dgvPrepOverride)
        Me.Controls.Add(Me.cmbPrepCategories)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblInformation)
        Me.Controls.Add(Me.lnkHelpLink)
        Me.Controls.Add(Me.lblHeaderText)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonSelectPrepCategory"
        Me.Size = New System.Drawing.Size(740, 556)
        CType(Me.dgvPrepOverride, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlManagePrepCategories.ResumeLayout(False)
        Me.pnlViewSitePrepCategoryMapping.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkHelpLink As System.Windows.Forms.LinkLabel
    Friend WithEvents lblHeaderText As System.Windows.Forms.Label
    Friend WithEvents lblInformation As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents cmbPrepCategories As System.Windows.Forms.ComboBox
    Friend WithEvents dgvPrepOverride As System.Windows.Forms.DataGridView
    Friend WithEvents cmbSiteGroup As System.Windows.Forms.ComboBox
    Friend WithEvents txtSearchWords As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblItem As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewComboBoxColumn1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewComboBoxColumn2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pnlManagePrepCategories As System.Windows.Forms.Panel
    Friend WithEvents cmdManagePrepCategories As TorreTo.Shell.CommandButton
    Friend WithEvents pnlViewSitePrepCategoryMapping As System.Windows.Forms.Panel
    Friend WithEvents cmdViewSitePrepCategoryMapping As TorreTo.Shell.CommandButton
    Friend WithEvents SiteNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SiteName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SiteDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SiteGroupNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SiteGroupName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboPrepCategory As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents PrepCategoryHidden As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CategoryNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SitePrepCategoryName As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
