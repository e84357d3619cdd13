<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GlobalItemSelectGlobalItem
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
    Me.cmdAddGlobalItem = New TorreTo.Shell.CommandButton()
    Me.txtSearchWords = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.lblItem = New System.Windows.Forms.Label()
    Me.dgvSearchResults = New System.Windows.Forms.DataGridView()
    CType(Me.dgvSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'cmdAddGlobalItem
    '
    Me.cmdAddGlobalItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.cmdAddGlobalItem.BackColor = System.Drawing.Color.White
    Me.cmdAddGlobalItem.ClickImage = Nothing
    Me.cmdAddGlobalItem.Description = "Name and describe the global item.<br>Set up basic settings."
    Me.cmdAddGlobalItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.cmdAddGlobalItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
    Me.cmdAddGlobalItem.Image = Nothing
    Me.cmdAddGlobalItem.Location = New System.Drawing.Point(3, 301)
    Me.cmdAddGlobalItem.Name = "cmdAddGlobalItem"
    Me.cmdAddGlobalItem.Size = New System.Drawing.Size(703, 64)
    Me.cmdAddGlobalItem.StretchToFit = True
    Me.cmdAddGlobalItem.TabIndex = 10
    Me.cmdAddGlobalItem.Text = "Add a global Item"
    Me.cmdAddGlobalItem.Visible = False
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
    Me.txtSearchWords.TabIndex = 9
    '
    'lblItem
    '
    Me.lblItem.Location = New System.Drawing.Point(0, 0)
    Me.lblItem.Name = "lblItem"
    Me.lblItem.Size = New System.Drawing.Size(352, 15)
    Me.lblItem.TabIndex = 8
    Me.lblItem.Text = "Search by item name, description, or number"
    Me.lblItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
    Me.dgvSearchResults.Size = New System.Drawing.Size(703, 224)
    Me.dgvSearchResults.TabIndex = 11
    '
    'GlobalItemSelectGlobalItem
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.Transparent
    Me.Controls.Add(Me.dgvSearchResults)
    Me.Controls.Add(Me.cmdAddGlobalItem)
    Me.Controls.Add(Me.txtSearchWords)
    Me.Controls.Add(Me.lblItem)
    Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
    Me.Name = "GlobalItemSelectGlobalItem"
    Me.Size = New System.Drawing.Size(709, 368)
    CType(Me.dgvSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents cmdAddGlobalItem As TorreTo.Shell.CommandButton
  Friend WithEvents txtSearchWords As DevComponents.DotNetBar.Controls.TextBoxX
  Friend WithEvents lblItem As System.Windows.Forms.Label
  Friend WithEvents dgvSearchResults As System.Windows.Forms.DataGridView

End Class
