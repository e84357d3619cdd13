<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemSelectItems
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    'The procedure overrides the Dispose method to clean up the component list.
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
        Me.lblItem = New System.Windows.Forms.Label
        Me.txtSearchWords = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.dgvSearchResults = New System.Windows.Forms.DataGridView
        Me.cmbPriceTiers = New System.Windows.Forms.ComboBox
        Me.lnkAdvancedSearch = New System.Windows.Forms.LinkLabel
        Me.lblDesc = New System.Windows.Forms.Label
        Me.cmdAddItem = New TorreTo.Shell.CommandButton
        CType(Me.dgvSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.dgvSearchResults.Name = "dgvSearchResults"
        Me.dgvSearchResults.RowHeadersVisible = False
        Me.dgvSearchResults.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSearchResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSearchResults.Size = New System.Drawing.Size(703, 215)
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
        'lblDesc
        '
        Me.lblDesc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDesc.AutoSize = True
        Me.lblDesc.Location = New System.Drawing.Point(0, 277)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(701, 15)
        Me.lblDesc.TabIndex = 5
        Me.lblDesc.Text = "Select the items you want to add buttons for. Use Ctrl+A to select all items. Use" & _
            " the mouse to highlight the items you want to select."
        '
        'cmdAddItem
        '
        Me.cmdAddItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAddItem.BackColor = System.Drawing.Color.White
        Me.cmdAddItem.ClickImage = Nothing
        Me.cmdAddItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddItem.Image = Nothing
        Me.cmdAddItem.Location = New System.Drawing.Point(0, 297)
        Me.cmdAddItem.Name = "cmdAddItem"
        Me.cmdAddItem.Size = New System.Drawing.Size(709, 64)
        Me.cmdAddItem.StretchToFit = True
        Me.cmdAddItem.TabIndex = 8
        Me.cmdAddItem.Text = "Add an Item"
        '
        'ItemSelectItems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdAddItem)
        Me.Controls.Add(Me.lblDesc)
        Me.Controls.Add(Me.cmbPriceTiers)
        Me.Controls.Add(Me.lnkAdvancedSearch)
        Me.Controls.Add(Me.dgvSearchResults)
        Me.Controls.Add(Me.txtSearchWords)
        Me.Controls.Add(Me.lblItem)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemSelectItems"
        Me.Size = New System.Drawing.Size(709, 362)
        CType(Me.dgvSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblItem As System.Windows.Forms.Label
    Friend WithEvents txtSearchWords As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents dgvSearchResults As System.Windows.Forms.DataGridView
    Friend WithEvents cmbPriceTiers As System.Windows.Forms.ComboBox
    Friend WithEvents lnkAdvancedSearch As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents cmdAddItem As TorreTo.Shell.CommandButton

End Class
