<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(false)> _
Partial Class MultiRecChangeSelectAction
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
        Me.lnkHelp = New System.Windows.Forms.LinkLabel()
        Me.cmdButtons = New TorreTo.Shell.CommandButton()
        Me.cmdItems = New TorreTo.Shell.CommandButton()
        Me.cmdScreens = New TorreTo.Shell.CommandButton()
        Me.cmdMenus = New TorreTo.Shell.CommandButton()
        Me.cmdCoupons = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 351)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(390, 15)
        Me.lnkHelp.TabIndex = 2
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "What do I do?"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdButtons
        '
        Me.cmdButtons.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdButtons.BackColor = System.Drawing.Color.White
        Me.cmdButtons.ClickImage = Nothing
        Me.cmdButtons.Description = "Change multiple buttons."
        Me.cmdButtons.Enabled = False
        Me.cmdButtons.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdButtons.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdButtons.Image = Nothing
        Me.cmdButtons.Location = New System.Drawing.Point(3, 73)
        Me.cmdButtons.Name = "cmdButtons"
        Me.cmdButtons.Size = New System.Drawing.Size(384, 64)
        Me.cmdButtons.StretchToFit = True
        Me.cmdButtons.TabIndex = 1
        Me.cmdButtons.Text = "Change Buttons"
        '
        'cmdItems
        '
        Me.cmdItems.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdItems.BackColor = System.Drawing.Color.White
        Me.cmdItems.ClickImage = Nothing
        Me.cmdItems.Description = "Change multiple items."
        Me.cmdItems.Enabled = False
        Me.cmdItems.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdItems.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdItems.Image = Nothing
        Me.cmdItems.Location = New System.Drawing.Point(3, 3)
        Me.cmdItems.Name = "cmdItems"
        Me.cmdItems.Size = New System.Drawing.Size(384, 64)
        Me.cmdItems.StretchToFit = True
        Me.cmdItems.TabIndex = 0
        Me.cmdItems.Text = "Change Items"
        '
        'cmdScreens
        '
        Me.cmdScreens.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdScreens.BackColor = System.Drawing.Color.White
        Me.cmdScreens.ClickImage = Nothing
        Me.cmdScreens.Description = "Change multiple screens."
        Me.cmdScreens.Enabled = False
        Me.cmdScreens.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdScreens.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdScreens.Image = Nothing
        Me.cmdScreens.Location = New System.Drawing.Point(3, 213)
        Me.cmdScreens.Name = "cmdScreens"
        Me.cmdScreens.Size = New System.Drawing.Size(384, 64)
        Me.cmdScreens.StretchToFit = True
        Me.cmdScreens.TabIndex = 5
        Me.cmdScreens.Text = "Change Screens"
        '
        'cmdMenus
        '
        Me.cmdMenus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdMenus.BackColor = System.Drawing.Color.White
        Me.cmdMenus.ClickImage = Nothing
        Me.cmdMenus.Description = "Change multiple menus."
        Me.cmdMenus.Enabled = False
        Me.cmdMenus.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdMenus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdMenus.Image = Nothing
        Me.cmdMenus.Location = New System.Drawing.Point(3, 283)
        Me.cmdMenus.Name = "cmdMenus"
        Me.cmdMenus.Size = New System.Drawing.Size(384, 64)
        Me.cmdMenus.StretchToFit = True
        Me.cmdMenus.TabIndex = 6
        Me.cmdMenus.Text = "Change Menus"
        '
        'cmdCoupons
        '
        Me.cmdCoupons.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdCoupons.BackColor = System.Drawing.Color.White
        Me.cmdCoupons.ClickImage = Nothing
        Me.cmdCoupons.Description = "Change multiple coupons."
        Me.cmdCoupons.Enabled = False
        Me.cmdCoupons.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCoupons.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCoupons.Image = Nothing
        Me.cmdCoupons.Location = New System.Drawing.Point(3, 143)
        Me.cmdCoupons.Name = "cmdCoupons"
        Me.cmdCoupons.Size = New System.Drawing.Size(384, 64)
        Me.cmdCoupons.StretchToFit = True
        Me.cmdCoupons.TabIndex = 3
        Me.cmdCoupons.Text = "Change Coupons"
        '
        'MultiRecChangeSelectAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdMenus)
        Me.Controls.Add(Me.cmdScreens)
        Me.Controls.Add(Me.cmdCoupons)
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.cmdButtons)
        Me.Controls.Add(Me.cmdItems)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MultiRecChangeSelectAction"
        Me.Size = New System.Drawing.Size(390, 366)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdButtons As TorreTo.Shell.CommandButton
    Friend WithEvents cmdItems As TorreTo.Shell.CommandButton
    Friend WithEvents cmdScreens As TorreTo.Shell.CommandButton
    Friend WithEvents cmdMenus As TorreTo.Shell.CommandButton
    Friend WithEvents cmdCoupons As TorreTo.Shell.CommandButton

End Class
