<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GlobalItemEnterMultiple
    Inherits TorreTo.Shell.Wizard.WizardPage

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
    Private components As System.ComponentModel.IContainer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgvGlobalItems = New System.Windows.Forms.DataGridView
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lnkImportCSV = New System.Windows.Forms.LinkLabel
        Me.openFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.txtSearchWords = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.chkShowDuplicates = New System.Windows.Forms.CheckBox
        CType(Me.dgvGlobalItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvGlobalItems
        '
        Me.dgvGlobalItems.AllowUserToResizeRows = False
        Me.dgvGlobalItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvGlobalItems.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvGlobalItems.BackgroundColor = System.Drawing.Color.White
        Me.dgvGlobalItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvGlobalItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGlobalItems.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.dgvGlobalItems.Location = New System.Drawing.Point(3, 50)
        Me.dgvGlobalItems.Name = "dgvGlobalItems"
        Me.dgvGlobalItems.RowHeadersWidth = 30
        Me.dgvGlobalItems.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvGlobalItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGlobalItems.Size = New System.Drawing.Size(703, 200)
        Me.dgvGlobalItems.TabIndex = 3
        '
        'lblDescription
        '
        Me.lblDescription.Location = New System.Drawing.Point(0, 0)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(352, 15)
        Me.lblDescription.TabIndex = 0
        Me.lblDescription.Text = "Search by global item name, description or number"
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkImportCSV
        '
        Me.lnkImportCSV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkImportCSV.AutoSize = True
        Me.lnkImportCSV.Location = New System.Drawing.Point(519, 315)
        Me.lnkImportCSV.Name = "lnkImportCSV"
        Me.lnkImportCSV.Size = New System.Drawing.Size(187, 15)
        Me.lnkImportCSV.TabIndex = 5
        Me.lnkImportCSV.TabStop = True
        Me.lnkImportCSV.Text = "Import Global Items using CSV file"
        Me.lnkImportCSV.Visible = False
        '
        'openFileDialog
        '
        Me.openFileDialog.Filter = "CSV files (*.csv)|*.csv| All files (*.*)|*.*"
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 253)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(703, 50)
        Me.lblErrorMessage.TabIndex = 4
        Me.lblErrorMessage.Text = "lblErrorMessage"
        Me.lblErrorMessage.Visible = False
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
        Me.txtSearchWords.Size = New System.Drawing.Size(703, 23)
        Me.txtSearchWords.TabIndex = 2
        '
        'chkShowDuplicates
        '
        Me.chkShowDuplicates.AutoSize = True
        Me.chkShowDuplicates.Location = New System.Drawing.Point(300, -1)
        Me.chkShowDuplicates.Name = "chkShowDuplicates"
        Me.chkShowDuplicates.Size = New System.Drawing.Size(348, 19)
        Me.chkShowDuplicates.TabIndex = 1
        Me.chkShowDuplicates.Text = "Display items that have duplicate item names in the database"
        Me.chkShowDuplicates.UseVisualStyleBackColor = True
        '
        'GlobalItemEnterMultiple
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.txtSearchWords)
        Me.Controls.Add(Me.chkShowDuplicates)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lnkImportCSV)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.dgvGlobalItems)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "GlobalItemEnterMultiple"
        Me.Size = New System.Drawing.Size(709, 335)
        CType(Me.dgvGlobalItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvGlobalItems As System.Windows.Forms.DataGridView
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lnkImportCSV As System.Windows.Forms.LinkLabel
    Friend WithEvents openFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents txtSearchWords As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents chkShowDuplicates As System.Windows.Forms.CheckBox

End Class
