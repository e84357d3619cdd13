<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemSelectAdvancedOptions2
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.cmbSiteGroup = New System.Windows.Forms.ComboBox()
        Me.txtSearchWords = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblItem = New System.Windows.Forms.Label()
        Me.dgvPrepTimeOverride = New System.Windows.Forms.DataGridView()
        Me.SiteNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SiteName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SiteDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SiteGroupNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SiteGroupName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrepTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SiteID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblEnterPrepTime = New System.Windows.Forms.Label()
        Me.txtPrepMinutes = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblSetPrepTime = New System.Windows.Forms.Label()
        CType(Me.dgvPrepTimeOverride, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(15, 501)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(783, 29)
        Me.lblErrorMessage.TabIndex = 3
        Me.lblErrorMessage.Visible = False
        '
        'cmbSiteGroup
        '
        Me.cmbSiteGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSiteGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSiteGroup.FormattingEnabled = True
        Me.cmbSiteGroup.Location = New System.Drawing.Point(579, 125)
        Me.cmbSiteGroup.Name = "cmbSiteGroup"
        Me.cmbSiteGroup.Size = New System.Drawing.Size(219, 23)
        Me.cmbSiteGroup.TabIndex = 18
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
        Me.txtSearchWords.Location = New System.Drawing.Point(9, 125)
        Me.txtSearchWords.MaxLength = 254
        Me.txtSearchWords.Name = "txtSearchWords"
        Me.txtSearchWords.Size = New System.Drawing.Size(564, 23)
        Me.txtSearchWords.TabIndex = 17
        '
        'lblItem
        '
        Me.lblItem.Location = New System.Drawing.Point(9, 107)
        Me.lblItem.Name = "lblItem"
        Me.lblItem.Size = New System.Drawing.Size(352, 15)
        Me.lblItem.TabIndex = 16
        Me.lblItem.Text = "Search by site name"
        Me.lblItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvPrepTimeOverride
        '
        Me.dgvPrepTimeOverride.AllowUserToAddRows = False
        Me.dgvPrepTimeOverride.AllowUserToDeleteRows = False
        Me.dgvPrepTimeOverride.AllowUserToResizeRows = False
        Me.dgvPrepTimeOverride.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPrepTimeOverride.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPrepTimeOverride.BackgroundColor = System.Drawing.Color.White
        Me.dgvPrepTimeOverride.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPrepTimeOverride.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPrepTimeOverride.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SiteNumber, Me.SiteName, Me.SiteDescription, Me.SiteGroupNumber, Me.SiteGroupName, Me.PrepTime, Me.SiteID})
        Me.dgvPrepTimeOverride.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvPrepTimeOverride.Location = New System.Drawing.Point(9, 151)
        Me.dgvPrepTimeOverride.Name = "dgvPrepTimeOverride"
        Me.dgvPrepTimeOverride.RowHeadersVisible = False
        Me.dgvPrepTimeOverride.Size = New System.Drawing.Size(789, 315)
        Me.dgvPrepTimeOverride.TabIndex = 15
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
        Me.SiteNumber.Width = 75
        '
        'SiteName
        '
        Me.SiteName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        Me.SiteName.DefaultCellStyle = DataGridViewCellStyle1
        Me.SiteName.FillWeight = 44.18158!
        Me.SiteName.HeaderText = "Site Name"
        Me.SiteName.MaxInputLength = 30
        Me.SiteName.Name = "SiteName"
        Me.SiteName.ReadOnly = True
        '
        'SiteDescription
        '
        Me.SiteDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.SiteDescription.FillWeight = 43.77208!
        Me.SiteDescription.HeaderText = "Site Description"
        Me.SiteDescription.MaxInputLength = 30
        Me.SiteDescription.Name = "SiteDescription"
        Me.SiteDescription.ReadOnly = True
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
        Me.SiteGroupNumber.Visible = False
        Me.SiteGroupNumber.Width = 50
        '
        'SiteGroupName
        '
        Me.SiteGroupName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Gainsboro
        Me.SiteGroupName.DefaultCellStyle = DataGridViewCellStyle3
        Me.SiteGroupName.FillWeight = 43.67249!
        Me.SiteGroupName.HeaderText = "Site Group Name"
        Me.SiteGroupName.MaxInputLength = 30
        Me.SiteGroupName.Name = "SiteGroupName"
        Me.SiteGroupName.ReadOnly = True
        '
        'PrepTime
        '
        Me.PrepTime.FillWeight = 20.72853!
        Me.PrepTime.HeaderText = "Prep Time"
        Me.PrepTime.Name = "PrepTime"
        Me.PrepTime.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'SiteID
        '
        Me.SiteID.HeaderText = "Site ID"
        Me.SiteID.Name = "SiteID"
        Me.SiteID.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn1.FillWeight = 60.9137!
        Me.DataGridViewTextBoxColumn1.HeaderText = "Site #"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 5
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Gainsboro
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn2.FillWeight = 17.57335!
        Me.DataGridViewTextBoxColumn2.HeaderText = "Site Name"
        Me.DataGridViewTextBoxColumn2.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.FillWeight = 17.41047!
        Me.DataGridViewTextBoxColumn3.HeaderText = "Site Description"
        Me.DataGridViewTextBoxColumn3.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn4.FillWeight = 60.9137!
        Me.DataGridViewTextBoxColumn4.HeaderText = "SiteGroupNumber"
        Me.DataGridViewTextBoxColumn4.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn4.Visible = False
        Me.DataGridViewTextBoxColumn4.Width = 50
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Gainsboro
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn5.FillWeight = 17.37086!
        Me.DataGridViewTextBoxColumn5.HeaderText = "Site Group Name"
        Me.DataGridViewTextBoxColumn5.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewComboBoxColumn1
        '
        Me.DataGridViewComboBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewComboBoxColumn1.FillWeight = 425.8179!
        Me.DataGridViewComboBoxColumn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewComboBoxColumn1.HeaderText = "Prep Category"
        Me.DataGridViewComboBoxColumn1.MaxDropDownItems = 20
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        Me.DataGridViewComboBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewComboBoxColumn1.ToolTipText = "Select Prep Category for each Site to override default Prep Category."
        Me.DataGridViewComboBoxColumn1.Width = 190
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn6.HeaderText = "Prep Time"
        Me.DataGridViewTextBoxColumn6.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn6.Visible = False
        Me.DataGridViewTextBoxColumn6.Width = 450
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
        'lblEnterPrepTime
        '
        Me.lblEnterPrepTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEnterPrepTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEnterPrepTime.Location = New System.Drawing.Point(6, 18)
        Me.lblEnterPrepTime.Name = "lblEnterPrepTime"
        Me.lblEnterPrepTime.Size = New System.Drawing.Size(789, 15)
        Me.lblEnterPrepTime.TabIndex = 19
        Me.lblEnterPrepTime.Text = "Enter the amount of time it takes to prepare this item"
        Me.lblEnterPrepTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPrepMinutes
        '
        Me.txtPrepMinutes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtPrepMinutes.Border.Class = "TextBoxBorder"
        Me.txtPrepMinutes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtPrepMinutes.Location = New System.Drawing.Point(9, 36)
        Me.txtPrepMinutes.MaxLength = 100
        Me.txtPrepMinutes.Name = "txtPrepMinutes"
        Me.txtPrepMinutes.Size = New System.Drawing.Size(789, 23)
        Me.txtPrepMinutes.TabIndex = 20
        '
        'lblSetPrepTime
        '
        Me.lblSetPrepTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSetPrepTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetPrepTime.Location = New System.Drawing.Point(9, 69)
        Me.lblSetPrepTime.Name = "lblSetPrepTime"
        Me.lblSetPrepTime.Size = New System.Drawing.Size(789, 15)
        Me.lblSetPrepTime.TabIndex = 21
        Me.lblSetPrepTime.Text = "This is used as part of the delayed send feature in POSitouch."
        '
        'ItemSelectAdvancedOptions2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblEnterPrepTime)
        Me.Controls.Add(Me.txtPrepMinutes)
        Me.Controls.Add(Me.lblSetPrepTime)
        Me.Controls.Add(Me.dgvPrepTimeOverride)
        Me.Controls.Add(Me.cmbSiteGroup)
        Me.Controls.Add(Me.txtSearchWords)
        Me.Controls.Add(Me.lblItem)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemSelectAdvancedOptions2"
        Me.Size = New System.Drawing.Size(810, 524)
        CType(Me.dgvPrepTimeOverride, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmbSiteGroup As System.Windows.Forms.ComboBox
    Friend WithEvents txtSearchWords As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblItem As System.Windows.Forms.Label
    Friend WithEvents dgvPrepTimeOverride As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewComboBoxColumn1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents SiteNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SiteName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SiteDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SiteGroupNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SiteGroupName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrepTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SiteID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblEnterPrepTime As System.Windows.Forms.Label
    Friend WithEvents txtPrepMinutes As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblSetPrepTime As System.Windows.Forms.Label

End Class
