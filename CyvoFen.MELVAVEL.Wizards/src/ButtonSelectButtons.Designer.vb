<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonSelectButtons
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
        Me.txtSearchWords = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cmdAddButtonsToScreen = New TorreTo.Shell.CommandButton()
        Me.dgvSearchResults = New System.Windows.Forms.DataGridView()
        Me.lblHeaderText = New System.Windows.Forms.Label()
        Me.lnkAdvancedSearch = New System.Windows.Forms.LinkLabel()
        Me.cmbPriceTiers = New System.Windows.Forms.ComboBox()
        Me.lblSelectedButtonCount = New System.Windows.Forms.Label()
        Me.cmbBtnSizes = New System.Windows.Forms.ComboBox()
        Me.cmdAddButton = New TorreTo.Shell.CommandButton()
        CType(Me.dgvSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtSearchWords
        '
        Me.txtSearchWords.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtSearchWords.Border.Class = "TextBoxBorder"
        Me.txtSearchWords.Location = New System.Drawing.Point(3, 18)
        Me.txtSearchWords.Name = "txtSearchWords"
        Me.txtSearchWords.Size = New System.Drawing.Size(300, 23)
        Me.txtSearchWords.TabIndex = 0
        '
        'cmdAddButtonsToScreen
        '
        Me.cmdAddButtonsToScreen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAddButtonsToScreen.BackColor = System.Drawing.Color.White
        Me.cmdAddButtonsToScreen.ClickImage = Nothing
        Me.cmdAddButtonsToScreen.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddButtonsToScreen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddButtonsToScreen.Image = Nothing
        Me.cmdAddButtonsToScreen.Location = New System.Drawing.Point(362, 302)
        Me.cmdAddButtonsToScreen.Name = "cmdAddButtonsToScreen"
        Me.cmdAddButtonsToScreen.Size = New System.Drawing.Size(371, 64)
        Me.cmdAddButtonsToScreen.TabIndex = 6
        Me.cmdAddButtonsToScreen.Text = "Add selected buttons to Screen"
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
        Me.dgvSearchResults.ReadOnly = True
        Me.dgvSearchResults.RowHeadersVisible = False
        Me.dgvSearchResults.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSearchResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSearchResults.Size = New System.Drawing.Size(727, 228)
        Me.dgvSearchResults.TabIndex = 4
        '
        'lblHeaderText
        '
        Me.lblHeaderText.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeaderText.Location = New System.Drawing.Point(0, 0)
        Me.lblHeaderText.Name = "lblHeaderText"
        Me.lblHeaderText.Size = New System.Drawing.Size(733, 15)
        Me.lblHeaderText.TabIndex = 0
        Me.lblHeaderText.Text = "Search"
        Me.lblHeaderText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkAdvancedSearch
        '
        Me.lnkAdvancedSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkAdvancedSearch.Location = New System.Drawing.Point(632, 16)
        Me.lnkAdvancedSearch.Name = "lnkAdvancedSearch"
        Me.lnkAdvancedSearch.Size = New System.Drawing.Size(98, 23)
        Me.lnkAdvancedSearch.TabIndex = 3
        Me.lnkAdvancedSearch.TabStop = True
        Me.lnkAdvancedSearch.Text = "Advanced Search"
        Me.lnkAdvancedSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbPriceTiers
        '
        Me.cmbPriceTiers.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPriceTiers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPriceTiers.FormattingEnabled = True
        Me.cmbPriceTiers.Location = New System.Drawing.Point(476, 18)
        Me.cmbPriceTiers.Name = "cmbPriceTiers"
        Me.cmbPriceTiers.Size = New System.Drawing.Size(150, 23)
        Me.cmbPriceTiers.TabIndex = 2
        '
        'lblSelectedButtonCount
        '
        Me.lblSelectedButtonCount.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSelectedButtonCount.AutoSize = True
        Me.lblSelectedButtonCount.Location = New System.Drawing.Point(3, 278)
        Me.lblSelectedButtonCount.Name = "lblSelectedButtonCount"
        Me.lblSelectedButtonCount.Size = New System.Drawing.Size(151, 15)
        Me.lblSelectedButtonCount.TabIndex = 6
        Me.lblSelectedButtonCount.Text = "1 button has been selected."
        '
        'cmbBtnSizes
        '
        Me.cmbBtnSizes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbBtnSizes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBtnSizes.FormattingEnabled = True
        Me.cmbBtnSizes.Location = New System.Drawing.Point(309, 17)
        Me.cmbBtnSizes.Name = "cmbBtnSizes"
        Me.cmbBtnSizes.Size = New System.Drawing.Size(161, 23)
        Me.cmbBtnSizes.TabIndex = 1
        '
        'cmdAddButton
        '
        Me.cmdAddButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAddButton.BackColor = System.Drawing.Color.White
        Me.cmdAddButton.ClickImage = Nothing
        Me.cmdAddButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddButton.Image = Nothing
        Me.cmdAddButton.Location = New System.Drawing.Point(3, 302)
        Me.cmdAddButton.Name = "cmdAddButton"
        Me.cmdAddButton.Size = New System.Drawing.Size(353, 64)
        Me.cmdAddButton.TabIndex = 5
        Me.cmdAddButton.Text = "Add a button"
        '
        'ButtonSelectButtons
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdAddButton)
        Me.Controls.Add(Me.cmbBtnSizes)
        Me.Controls.Add(Me.lblSelectedButtonCount)
        Me.Controls.Add(Me.cmbPriceTiers)
        Me.Controls.Add(Me.lnkAdvancedSearch)
        Me.Controls.Add(Me.lblHeaderText)
        Me.Controls.Add(Me.cmdAddButtonsToScreen)
        Me.Controls.Add(Me.txtSearchWords)
        Me.Controls.Add(Me.dgvSearchResults)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonSelectButtons"
        Me.Size = New System.Drawing.Size(733, 369)
        CType(Me.dgvSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSearchWords As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cmdAddButtonsToScreen As TorreTo.Shell.CommandButton
    Friend WithEvents dgvSearchResults As System.Windows.Forms.DataGridView
    Friend WithEvents lblHeaderText As System.Windows.Forms.Label
    Friend WithEvents lnkAdvancedSearch As System.Windows.Forms.LinkLabel
    Friend WithEvents cmbPriceTiers As System.Windows.Forms.ComboBox
    Friend WithEvents lblSelectedButtonCount As System.Windows.Forms.Label
    Friend WithEvents cmbBtnSizes As System.Windows.Forms.ComboBox
    Friend WithEvents cmdAddButton As TorreTo.Shell.CommandButton

End Class
