<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class ItemSelectItem
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    'UserControl1 overrides dispose to clean up the component list.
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
        Me.lblItem = New System.Windows.Forms.Label()
        Me.txtSearchWords = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cmdAddItem = New TorreTo.Shell.CommandButton()
        Me.dgvSearchResults = New System.Windows.Forms.DataGridView()
        Me.cmbPriceTiers = New System.Windows.Forms.ComboBox()
        Me.lnkAdvancedSearch = New System.Windows.Forms.LinkLabel()
        Me.pbLegend = New System.Windows.Forms.PictureBox()
        Me.lblLegend = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbDisabled = New System.Windows.Forms.RadioButton()
        Me.rbEnabled = New System.Windows.Forms.RadioButton()
        Me.rbAll = New System.Windows.Forms.RadioButton()
        CType(Me.dgvSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLegend, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblItem
        '
        Me.lblItem.Location = New System.Drawing.Point(0, 0)
        Me.lblItem.Name = "lblItem"
        Me.lblItem.Size = New System.Drawing.Size(352, 15)
        Me.lblItem.TabIndex = 0
        Me.lblItem.Text = "Search by item name, description, or number"
        Me.lblItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.txtSearchWords.Location = New System.Drawing.Point(3, 18)
        Me.txtSearchWords.MaxLength = 254
        Me.txtSearchWords.Name = "txtSearchWords"
        Me.txtSearchWords.Size = New System.Drawing.Size(404, 23)
        Me.txtSearchWords.TabIndex = 1
        '
        'cmdAddItem
        '
        Me.cmdAddItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAddItem.BackColor = System.Drawing.Color.White
        Me.cmdAddItem.ClickImage = Nothing
        Me.cmdAddItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdAddItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddItem.Image = Nothing
        Me.cmdAddItem.Location = New System.Drawing.Point(3, 346)
        Me.cmdAddItem.Name = "cmdAddItem"
        Me.cmdAddItem.Size = New System.Drawing.Size(703, 64)
        Me.cmdAddItem.StretchToFit = True
        Me.cmdAddItem.TabIndex = 7
        Me.cmdAddItem.Text = "Add an Item"
        '
        'dgvSearchResults
        '
        Me.dgvSearchResults.AllowUserToAddRows = False
        Me.dgvSearchResults.AllowUserToDeleteRows = False
        Me.dgvSearchResults.AllowUserToResizeRows = False
        Me.dgvSearchResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSearchResults.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvSearchResults.BackgroundColor = System.Drawing.Color.White
        Me.dgvSearchResults.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvSearchResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSearchResults.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvSearchResults.Location = New System.Drawing.Point(3, 47)
        Me.dgvSearchResults.MultiSelect = False
        Me.dgvSearchResults.Name = "dgvSearchResults"
        Me.dgvSearchResults.ReadOnly = True
        Me.dgvSearchResults.RowHeadersVisible = False
        Me.dgvSearchResults.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSearchResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSearchResults.Size = New System.Drawing.Size(703, 268)
        Me.dgvSearchResults.TabIndex = 4
        '
        'cmbPriceTiers
        '
        Me.cmbPriceTiers.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPriceTiers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPriceTiers.FormattingEnabled = True
        Me.cmbPriceTiers.Location = New System.Drawing.Point(413, 17)
        Me.cmbPriceTiers.Name = "cmbPriceTiers"
        Me.cmbPriceTiers.Size = New System.Drawing.Size(189, 23)
        Me.cmbPriceTiers.TabIndex = 2
        '
        'lnkAdvancedSearch
        '
        Me.lnkAdvancedSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkAdvancedSearch.Location = New System.Drawing.Point(608, 17)
        Me.lnkAdvancedSearch.Name = "lnkAdvancedSearch"
        Me.lnkAdvancedSearch.Size = New System.Drawing.Size(98, 23)
        Me.lnkAdvancedSearch.TabIndex = 3
        Me.lnkAdvancedSearch.TabStop = True
        Me.lnkAdvancedSearch.Text = "Advanced Search"
        Me.lnkAdvancedSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pbLegend
        '
        Me.pbLegend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pbLegend.Location = New System.Drawing.Point(13, 322)
        Me.pbLegend.Name = "pbLegend"
        Me.pbLegend.Size = New System.Drawing.Size(18, 18)
        Me.pbLegend.TabIndex = 8
        Me.pbLegend.TabStop = False
        '
        'lblLegend
        '
        Me.lblLegend.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLegend.Location = New System.Drawing.Point(37, 322)
        Me.lblLegend.Name = "lblLegend"
        Me.lblLegend.Size = New System.Drawing.Size(669, 18)
        Me.lblLegend.TabIndex = 6
        Me.lblLegend.Text = "Items already associated with another coupon or button."
        Me.lblLegend.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(488, 321)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 15)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Show"
        '
        'rbDisabled
        '
        Me.rbDisabled.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbDisabled.AutoSize = True
        Me.rbDisabled.Location = New System.Drawing.Point(648, 322)
        Me.rbDisabled.Name = "rbDisabled"
        Me.rbDisabled.Size = New System.Drawing.Size(66, 19)
        Me.rbDisabled.TabIndex = 28
        Me.rbDisabled.Text = "Inactive"
        Me.rbDisabled.UseVisualStyleBackColor = True
        '
        'rbEnabled
        '
        Me.rbEnabled.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbEnabled.AutoSize = True
        Me.rbEnabled.Checked = True
        Me.rbEnabled.Location = New System.Drawing.Point(586, 322)
        Me.rbEnabled.Name = "rbEnabled"
        Me.rbEnabled.Size = New System.Drawing.Size(56, 19)
        Me.rbEnabled.TabIndex = 27
        Me.rbEnabled.TabStop = True
        Me.rbEnabled.Text = "Active"
        Me.rbEnabled.UseVisualStyleBackColor = True
        '
        'rbAll
        '
        Me.rbAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbAll.AutoSize = True
        Me.rbAll.Location = New System.Drawing.Point(541, 322)
        Me.rbAll.Name = "rbAll"
        Me.rbAll.Size = New System.Drawing.Size(38, 19)
        Me.rbAll.TabIndex = 26
        Me.rbAll.Text = "All"
        Me.rbAll.UseVisualStyleBackColor = True
        '
        'ItemSelectItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rbDisabled)
        Me.Controls.Add(Me.rbEnabled)
        Me.Controls.Add(Me.rbAll)
        Me.Controls.Add(Me.pbLegend)
        Me.Controls.Add(Me.cmbPriceTiers)
        Me.Controls.Add(Me.lnkAdvancedSearch)
        Me.Controls.Add(Me.dgvSearchResults)
        Me.Controls.Add(Me.cmdAddItem)
        Me.Controls.Add(Me.txtSearchWords)
        Me.Controls.Add(Me.lblItem)
        Me.Controls.Add(Me.lblLegend)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemSelectItem"
        Me.Size = New System.Drawing.Size(709, 413)
        CType(Me.dgvSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLegend, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblItem As System.Windows.Forms.Label
    Friend WithEvents txtSearchWords As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cmdAddItem As TorreTo.Shell.CommandButton
    Friend WithEvents dgvSearchResults As System.Windows.Forms.DataGridView
    Friend WithEvents cmbPriceTiers As System.Windows.Forms.ComboBox
    Friend WithEvents lnkAdvancedSearch As System.Windows.Forms.LinkLabel
    Friend WithEvents pbLegend As System.Windows.Forms.PictureBox
    Friend WithEvents lblLegend As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbDisabled As System.Windows.Forms.RadioButton
    Friend WithEvents rbEnabled As System.Windows.Forms.RadioButton
    Friend WithEvents rbAll As System.Windows.Forms.RadioButton

End Class
