<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonModifierSelectModifierGroup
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
    Me.dgvSearchResults = New System.Windows.Forms.DataGridView
    Me.lblHeaderText = New System.Windows.Forms.Label
    Me.txtSearchWords = New DevComponents.DotNetBar.Controls.TextBoxX
    Me.cmdManageButtonModifier = New TorreTo.Shell.CommandButton
    Me.cmdRefreshList = New System.Windows.Forms.LinkLabel
    CType(Me.dgvSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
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
    Me.dgvSearchResults.MultiSelect = False
    Me.dgvSearchResults.Name = "dgvSearchResults"
    Me.dgvSearchResults.ReadOnly = True
    Me.dgvSearchResults.RowHeadersVisible = False
    Me.dgvSearchResults.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
    Me.dgvSearchResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.dgvSearchResults.Size = New System.Drawing.Size(727, 248)
    Me.dgvSearchResults.TabIndex = 2
    '
    'lblHeaderText
    '
    Me.lblHeaderText.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblHeaderText.Location = New System.Drawing.Point(0, 0)
    Me.lblHeaderText.Name = "lblHeaderText"
    Me.lblHeaderText.Size = New System.Drawing.Size(733, 15)
    Me.lblHeaderText.TabIndex = 0
    Me.lblHeaderText.Text = "Search:"
    Me.lblHeaderText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'txtSearchWords
    '
    Me.txtSearchWords.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txtSearchWords.Border.Class = "TextBoxBorder"
    Me.txtSearchWords.Location = New System.Drawing.Point(3, 18)
    Me.txtSearchWords.MaxLength = 254
    Me.txtSearchWords.Name = "txtSearchWords"
    Me.txtSearchWords.Size = New System.Drawing.Size(654, 23)
    Me.txtSearchWords.TabIndex = 1
    '
    'cmdManageButtonModifier
    '
    Me.cmdManageButtonModifier.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.cmdManageButtonModifier.BackColor = System.Drawing.Color.White
    Me.cmdManageButtonModifier.ClickImage = Nothing
    Me.cmdManageButtonModifier.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.cmdManageButtonModifier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
    Me.cmdManageButtonModifier.Image = Nothing
    Me.cmdManageButtonModifier.Location = New System.Drawing.Point(3, 301)
    Me.cmdManageButtonModifier.Name = "cmdManageButtonModifier"
    Me.cmdManageButtonModifier.Size = New System.Drawing.Size(727, 64)
    Me.cmdManageButtonModifier.StretchToFit = True
    Me.cmdManageButtonModifier.TabIndex = 3
    Me.cmdManageButtonModifier.Text = "Manage Modifier Groups"
    '
    'cmdRefreshList
    '
    Me.cmdRefreshList.AutoSize = True
    Me.cmdRefreshList.Location = New System.Drawing.Point(663, 20)
    Me.cmdRefreshList.Name = "cmdRefreshList"
    Me.cmdRefreshList.Size = New System.Drawing.Size(67, 15)
    Me.cmdRefreshList.TabIndex = 4
    Me.cmdRefreshList.TabStop = True
    Me.cmdRefreshList.Text = "Refresh List"
    '
    'ButtonModifierSelectModifierGroup
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.Transparent
    Me.Controls.Add(Me.cmdRefreshList)
    Me.Controls.Add(Me.cmdManageButtonModifier)
    Me.Controls.Add(Me.txtSearchWords)
    Me.Controls.Add(Me.lblHeaderText)
    Me.Controls.Add(Me.dgvSearchResults)
    Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
    Me.Margin = New System.Windows.Forms.Padding(0)
    Me.Name = "ButtonModifierSelectModifierGroup"
    Me.Size = New System.Drawing.Size(733, 368)
    CType(Me.dgvSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents dgvSearchResults As System.Windows.Forms.DataGridView
  Friend WithEvents lblHeaderText As System.Windows.Forms.Label
  Friend WithEvents txtSearchWords As DevComponents.DotNetBar.Controls.TextBoxX
  Friend WithEvents cmdManageButtonModifier As TorreTo.Shell.CommandButton
  Friend WithEvents cmdRefreshList As System.Windows.Forms.LinkLabel

End Class
