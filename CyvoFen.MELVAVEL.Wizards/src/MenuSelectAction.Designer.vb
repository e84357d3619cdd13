<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuSelectAction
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
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.cmdManageMenu = New TorreTo.Shell.CommandButton
        Me.cmdAddMenu = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 145)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(390, 15)
        Me.lnkHelp.TabIndex = 2
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "What are menus?"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdManageMenu
        '
        Me.cmdManageMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdManageMenu.BackColor = System.Drawing.Color.White
        Me.cmdManageMenu.ClickImage = Nothing
        Me.cmdManageMenu.Description = "Change the settings of a menu."
        Me.cmdManageMenu.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageMenu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageMenu.Image = Nothing
        Me.cmdManageMenu.Location = New System.Drawing.Point(3, 73)
        Me.cmdManageMenu.Name = "cmdManageMenu"
        Me.cmdManageMenu.Size = New System.Drawing.Size(384, 64)
        Me.cmdManageMenu.StretchToFit = True
        Me.cmdManageMenu.TabIndex = 1
        Me.cmdManageMenu.Text = "Manage a menu"
        '
        'cmdAddMenu
        '
        Me.cmdAddMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddMenu.BackColor = System.Drawing.Color.White
        Me.cmdAddMenu.ClickImage = Nothing
        Me.cmdAddMenu.Description = "Create and set up a new menu."
        Me.cmdAddMenu.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddMenu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddMenu.Image = Nothing
        Me.cmdAddMenu.Location = New System.Drawing.Point(3, 3)
        Me.cmdAddMenu.Name = "cmdAddMenu"
        Me.cmdAddMenu.Size = New System.Drawing.Size(384, 64)
        Me.cmdAddMenu.StretchToFit = True
        Me.cmdAddMenu.TabIndex = 0
        Me.cmdAddMenu.Text = "Add a menu"
        '
        'MenuSelectAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.cmdManageMenu)
        Me.Controls.Add(Me.cmdAddMenu)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MenuSelectAction"
        Me.Size = New System.Drawing.Size(390, 160)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdManageMenu As TorreTo.Shell.CommandButton
    Friend WithEvents cmdAddMenu As TorreTo.Shell.CommandButton

End Class
