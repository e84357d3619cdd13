<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultiRecChangeSelectItems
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
        Me.lblItem = New System.Windows.Forms.Label()
        Me.txtSearchWords = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.dgvSearchResults = New System.Windows.Forms.DataGridView()
        Me.cmbPriceTiers = New System.Windows.Forms.ComboBox()
        Me.lnkAdvancedSearch = New System.Windows.Forms.LinkLabel()
        Me.lblSelectedItemCount = New System.Windows.Forms.Label()
        Me.bwTask = New System.ComponentModel.BackgroundWorker()
        CType(Me.dgvSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblItem
        '
        Me.lblItem.Location = New System.Drawing.Point(3, 0)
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
        Me.txtSearchWords.Size = New System.Drawing.Size(428, 23)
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
        Me.dgvSearchResults.BackgroundColor = System.Drawing.Color.White
        Me.dgvSearchResults.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvSearchResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSearchResults.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvSearchResults.Location = New System.Drawing.Point(3, 47)
        Me.dgvSearchResults.Name = "dgvSearchResults"
        Me.dgvSearchResults.RowHeadersVisible = False
        Me.dgvSearchResults.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSearchResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSearchResults.Size = New System.Drawing.Size(727, 304)
        Me.dgvSearchResults.TabIndex = 4
        '
        'cmbPriceTiers
        '
        Me.cmbPriceTiers.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPriceTiers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPriceTiers.FormattingEnabled = True
        Me.cmbPriceTiers.Location = New System.Drawing.Point(437, 17)
        Me.cmbPriceTiers.Name = "cmbPriceTiers"
        Me.cmbPriceTiers.Size = New System.Drawing.Size(189, 23)
        Me.cmbPriceTiers.TabIndex = 2
        '
        'lnkAdvancedSearch
        '
        Me.lnkAdvancedSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkAdvancedSearch.Location = New System.Drawing.Point(632, 17)
        Me.lnkAdvancedSearch.Name = "lnkAdvancedSearch"
        Me.lnkAdvancedSearch.Size = New System.Drawing.Size(98, 23)
        Me.lnkAdvancedSearch.TabIndex = 3
        Me.lnkAdvancedSearch.TabStop = True
        Me.lnkAdvancedSearch.Text = "Advanced Search"
        Me.lnkAdvancedSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSelectedItemCount
        '
        Me.lblSelectedItemCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSelectedItemCount.AutoSize = True
        Me.lblSelectedItemCount.Location = New System.Drawing.Point(3, 354)
        Me.lblSelectedItemCount.Name = "lblSelectedItemCount"
        Me.lblSelectedItemCount.Size = New System.Drawing.Size(159, 15)
        Me.lblSelectedItemCount.TabIndex = 7
        Me.lblSelectedItemCount.Text = "0 item(s) have been selected."
        '
        'bwTask
        '
        Me.bwTask.WorkerReportsProgress = True
        Me.bwTask.WorkerSupportsCancellation = True
        '
        'MultiRecChangeSelectItems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblSelectedItemCount)
        Me.Controls.Add(Me.cmbPriceTiers)
        Me.Controls.Add(Me.lnkAdvancedSearch)
        Me.Controls.Add(Me.dgvSearchResults)
        Me.Controls.Add(Me.txtSearchWords)
        Me.Controls.Add(Me.lblItem)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Location = New System.Drawing.Point(500, 500)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MultiRecChangeSelectItems"
        Me.Size = New System.Drawing.Size(733, 369)
        CType(Me.dgvSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblItem As System.Windows.Forms.Label
    Friend WithEvents txtSearchWords As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents dgvSearchResults As System.Windows.Forms.DataGridView
    Friend WithEvents cmbPriceTiers As System.Windows.Forms.ComboBox
    Friend WithEvents lnkAdvancedSearch As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSelectedItemCount As System.Windows.Forms.Label
    Friend WithEvents bwTask As System.ComponentModel.BackgroundWorker
End Class
