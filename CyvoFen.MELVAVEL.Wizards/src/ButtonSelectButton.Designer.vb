<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonSelectButton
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
        Me.txtSearchWords = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cmdAddButton = New TorreTo.Shell.CommandButton()
        Me.dgvSearchResults = New System.Windows.Forms.DataGridView()
        Me.lblHeaderText = New System.Windows.Forms.Label()
        Me.lnkAdvancedSearch = New System.Windows.Forms.LinkLabel()
        Me.cmbPriceTiers = New System.Windows.Forms.ComboBox()
        Me.rbAll = New System.Windows.Forms.RadioButton()
        Me.rbEnabled = New System.Windows.Forms.RadioButton()
        Me.rbDisabled = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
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
        Me.txtSearchWords.Size = New System.Drawing.Size(428, 23)
        Me.txtSearchWords.TabIndex = 1
        '
        'cmdAddButton
        '
        Me.cmdAddButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAddButton.BackColor = System.Drawing.Color.White
        Me.cmdAddButton.ClickImage = Nothing
        Me.cmdAddButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdAddButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddButton.Image = Nothing
        Me.cmdAddButton.Location = New System.Drawing.Point(3, 320)
        Me.cmdAddButton.Name = "cmdAddButton"
        Me.cmdAddButton.Size = New System.Drawing.Size(727, 64)
        Me.cmdAddButton.StretchToFit = True
        Me.cmdAddButton.TabIndex = 5
        Me.cmdAddButton.Text = "Add a button"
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
        Me.dgvSearchResults.Size = New System.Drawing.Size(727, 242)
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
        Me.cmbPriceTiers.Location = New System.Drawing.Point(437, 18)
        Me.cmbPriceTiers.Name = "cmbPriceTiers"
        Me.cmbPriceTiers.Size = New System.Drawing.Size(189, 23)
        Me.cmbPriceTiers.TabIndex = 2
        '
        'rbAll
        '
        Me.rbAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbAll.AutoSize = True
        Me.rbAll.Location = New System.Drawing.Point(561, 295)
        Me.rbAll.Name = "rbAll"
        Me.rbAll.Size = New System.Drawing.Size(38, 19)
        Me.rbAll.TabIndex = 22
        Me.rbAll.Text = "All"
        Me.rbAll.UseVisualStyleBackColor = True
        '
        'rbEnabled
        '
        Me.rbEnabled.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbEnabled.AutoSize = True
        Me.rbEnabled.Checked = True
        Me.rbEnabled.Location = New System.Drawing.Point(609, 295)
        Me.rbEnabled.Name = "rbEnabled"
        Me.rbEnabled.Size = New System.Drawing.Size(56, 19)
        Me.rbEnabled.TabIndex = 23
        Me.rbEnabled.TabStop = True
        Me.rbEnabled.Text = "Active"
        Me.rbEnabled.UseVisualStyleBackColor = True
        '
        'rbDisabled
        '
        Me.rbDisabled.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbDisabled.AutoSize = True
        Me.rbDisabled.Location = New System.Drawing.Point(672, 295)
        Me.rbDisabled.Name = "rbDisabled"
        Me.rbDisabled.Size = New System.Drawing.Size(66, 19)
        Me.rbDisabled.TabIndex = 24
        Me.rbDisabled.Text = "Inactive"
        Me.rbDisabled.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(508, 294)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 15)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Show"
        '
        'ButtonSelectButton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rbDisabled)
        Me.Controls.Add(Me.rbEnabled)
        Me.Controls.Add(Me.rbAll)
        Me.Controls.Add(Me.cmbPriceTiers)
        Me.Controls.Add(Me.lnkAdvancedSearch)
        Me.Controls.Add(Me.lblHeaderText)
        Me.Controls.Add(Me.cmdAddButton)
        Me.Controls.Add(Me.txtSearchWords)
        Me.Controls.Add(Me.dgvSearchResults)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonSelectButton"
        Me.Size = New System.Drawing.Size(733, 387)
        CType(Me.dgvSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSearchWords As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cmdAddButton As TorreTo.Shell.CommandButton
    Friend WithEvents dgvSearchResults As System.Windows.Forms.DataGridView
    Friend WithEvents lblHeaderText As System.Windows.Forms.Label
    Friend WithEvents lnkAdvancedSearch As System.Windows.Forms.LinkLabel
    Friend WithEvents cmbPriceTiers As System.Windows.Forms.ComboBox
    Friend WithEvents rbAll As System.Windows.Forms.RadioButton
    Friend WithEvents rbEnabled As System.Windows.Forms.RadioButton
    Friend WithEvents rbDisabled As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
