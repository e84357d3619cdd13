<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuSelectMenu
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
    Me.dgvMenus = New System.Windows.Forms.DataGridView()
    Me.lblMenuName = New System.Windows.Forms.Label()
    Me.cmdAddMenu = New TorreTo.Shell.CommandButton()
    CType(Me.dgvMenus, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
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
    Me.txtSearchWords.Name = "txtSearchWords"
    Me.txtSearchWords.Size = New System.Drawing.Size(384, 23)
    Me.txtSearchWords.TabIndex = 1
    '
    'dgvMenus
    '
    Me.dgvMenus.AllowUserToAddRows = False
    Me.dgvMenus.AllowUserToDeleteRows = False
    Me.dgvMenus.AllowUserToResizeColumns = False
    Me.dgvMenus.AllowUserToResizeRows = False
    Me.dgvMenus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.dgvMenus.BackgroundColor = System.Drawing.Color.White
    Me.dgvMenus.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.dgvMenus.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dgvMenus.GridColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
    Me.dgvMenus.Location = New System.Drawing.Point(3, 60)
    Me.dgvMenus.MultiSelect = False
    Me.dgvMenus.Name = "dgvMenus"
    Me.dgvMenus.ReadOnly = True
    Me.dgvMenus.RowHeadersVisible = False
    Me.dgvMenus.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.dgvMenus.Size = New System.Drawing.Size(384, 219)
    Me.dgvMenus.TabIndex = 2
    '
    'lblMenuName
    '
    Me.lblMenuName.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblMenuName.Location = New System.Drawing.Point(0, 0)
    Me.lblMenuName.Name = "lblMenuName"
    Me.lblMenuName.Size = New System.Drawing.Size(390, 15)
    Me.lblMenuName.TabIndex = 0
    Me.lblMenuName.Text = "Search by menu name or description"
    Me.lblMenuName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'cmdAddMenu
    '
    Me.cmdAddMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdAddMenu.BackColor = System.Drawing.Color.White
    Me.cmdAddMenu.ClickImage = Nothing
    Me.cmdAddMenu.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.cmdAddMenu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
    Me.cmdAddMenu.Image = Nothing
    Me.cmdAddMenu.Location = New System.Drawing.Point(3, 301)
    Me.cmdAddMenu.Name = "cmdAddMenu"
    Me.cmdAddMenu.Size = New System.Drawing.Size(384, 64)
    Me.cmdAddMenu.StretchToFit = True
    Me.cmdAddMenu.TabIndex = 3
    Me.cmdAddMenu.Text = "Add a menu"
    '
    'MenuSelectMenu
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.Transparent
    Me.Controls.Add(Me.cmdAddMenu)
    Me.Controls.Add(Me.txtSearchWords)
    Me.Controls.Add(Me.dgvMenus)
    Me.Controls.Add(Me.lblMenuName)
    Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
    Me.Margin = New System.Windows.Forms.Padding(0)
    Me.Name = "MenuSelectMenu"
    Me.Size = New System.Drawing.Size(390, 368)
    CType(Me.dgvMenus, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents txtSearchWords As DevComponents.DotNetBar.Controls.TextBoxX
  Friend WithEvents dgvMenus As System.Windows.Forms.DataGridView
  Friend WithEvents lblMenuName As System.Windows.Forms.Label
  Friend WithEvents cmdAddMenu As TorreTo.Shell.CommandButton

End Class
