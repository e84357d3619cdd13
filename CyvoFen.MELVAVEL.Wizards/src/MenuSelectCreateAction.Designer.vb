<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class MenuSelectCreateAction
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
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.cmdCopyExistingMenu = New TorreTo.Shell.CommandButton
        Me.cmdCreateNewMenu = New TorreTo.Shell.CommandButton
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
        Me.lnkHelp.Text = "What should I do?"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdCopyExistingMenu
        '
        Me.cmdCopyExistingMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopyExistingMenu.BackColor = System.Drawing.Color.White
        Me.cmdCopyExistingMenu.ClickImage = Nothing
        Me.cmdCopyExistingMenu.Description = "Select an existing menu and create a copy.  Make necessary changes to the new men" & _
            "u and save it."
        Me.cmdCopyExistingMenu.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCopyExistingMenu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCopyExistingMenu.Image = Nothing
        Me.cmdCopyExistingMenu.Location = New System.Drawing.Point(3, 73)
        Me.cmdCopyExistingMenu.Name = "cmdCopyExistingMenu"
        Me.cmdCopyExistingMenu.Size = New System.Drawing.Size(384, 64)
        Me.cmdCopyExistingMenu.StretchToFit = True
        Me.cmdCopyExistingMenu.TabIndex = 1
        Me.cmdCopyExistingMenu.Text = "Copy from an existing menu and let me modify it"
        '
        'cmdCreateNewMenu
        '
        Me.cmdCreateNewMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCreateNewMenu.BackColor = System.Drawing.Color.White
        Me.cmdCreateNewMenu.ClickImage = Nothing
        Me.cmdCreateNewMenu.Description = "Name and describe the menu.  Set up all menu settings."
        Me.cmdCreateNewMenu.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCreateNewMenu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCreateNewMenu.Image = Nothing
        Me.cmdCreateNewMenu.Location = New System.Drawing.Point(3, 3)
        Me.cmdCreateNewMenu.Name = "cmdCreateNewMenu"
        Me.cmdCreateNewMenu.Size = New System.Drawing.Size(384, 64)
        Me.cmdCreateNewMenu.StretchToFit = True
        Me.cmdCreateNewMenu.TabIndex = 0
        Me.cmdCreateNewMenu.Text = "Create a blank menu, I want to build it from scratch"
        '
        'MenuSelectCreateAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.cmdCopyExistingMenu)
        Me.Controls.Add(Me.cmdCreateNewMenu)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MenuSelectCreateAction"
        Me.Size = New System.Drawing.Size(390, 160)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdCopyExistingMenu As TorreTo.Shell.CommandButton
    Friend WithEvents cmdCreateNewMenu As TorreTo.Shell.CommandButton

End Class
