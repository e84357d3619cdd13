<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonSelectModifyType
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
        Me.cmdSpecialFunctionButton = New TorreTo.Shell.CommandButton
        Me.cmdModifierButton = New TorreTo.Shell.CommandButton
        Me.cmdSellItemButton = New TorreTo.Shell.CommandButton
        Me.linkWhatShouldIDo = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'cmdSpecialFunctionButton
        '
        Me.cmdSpecialFunctionButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSpecialFunctionButton.BackColor = System.Drawing.Color.White
        Me.cmdSpecialFunctionButton.ClickImage = Nothing
        Me.cmdSpecialFunctionButton.Description = "I use this button to perform special functions."
        Me.cmdSpecialFunctionButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdSpecialFunctionButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdSpecialFunctionButton.Image = Nothing
        Me.cmdSpecialFunctionButton.Location = New System.Drawing.Point(3, 143)
        Me.cmdSpecialFunctionButton.Name = "cmdSpecialFunctionButton"
        Me.cmdSpecialFunctionButton.Size = New System.Drawing.Size(461, 64)
        Me.cmdSpecialFunctionButton.StretchToFit = True
        Me.cmdSpecialFunctionButton.TabIndex = 2
        Me.cmdSpecialFunctionButton.Text = "Special Function"
        '
        'cmdModifierButton
        '
        Me.cmdModifierButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModifierButton.BackColor = System.Drawing.Color.White
        Me.cmdModifierButton.ClickImage = Nothing
        Me.cmdModifierButton.Description = "I use this button to modify sales items."
        Me.cmdModifierButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdModifierButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdModifierButton.Image = Nothing
        Me.cmdModifierButton.Location = New System.Drawing.Point(3, 73)
        Me.cmdModifierButton.Name = "cmdModifierButton"
        Me.cmdModifierButton.Size = New System.Drawing.Size(461, 64)
        Me.cmdModifierButton.StretchToFit = True
        Me.cmdModifierButton.TabIndex = 1
        Me.cmdModifierButton.Text = "Modifier"
        '
        'cmdSellItemButton
        '
        Me.cmdSellItemButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSellItemButton.BackColor = System.Drawing.Color.White
        Me.cmdSellItemButton.ClickImage = Nothing
        Me.cmdSellItemButton.Description = "I use this butotn to sell items."
        Me.cmdSellItemButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdSellItemButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdSellItemButton.Image = Nothing
        Me.cmdSellItemButton.Location = New System.Drawing.Point(3, 3)
        Me.cmdSellItemButton.Name = "cmdSellItemButton"
        Me.cmdSellItemButton.Size = New System.Drawing.Size(461, 64)
        Me.cmdSellItemButton.StretchToFit = True
        Me.cmdSellItemButton.TabIndex = 0
        Me.cmdSellItemButton.Text = "Sales Item"
        '
        'linkWhatShouldIDo
        '
        Me.linkWhatShouldIDo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkWhatShouldIDo.Location = New System.Drawing.Point(0, 244)
        Me.linkWhatShouldIDo.Name = "linkWhatShouldIDo"
        Me.linkWhatShouldIDo.Size = New System.Drawing.Size(467, 15)
        Me.linkWhatShouldIDo.TabIndex = 3
        Me.linkWhatShouldIDo.TabStop = True
        Me.linkWhatShouldIDo.Text = "What should I do?"
        Me.linkWhatShouldIDo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonSelectModifyType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.linkWhatShouldIDo)
        Me.Controls.Add(Me.cmdSpecialFunctionButton)
        Me.Controls.Add(Me.cmdModifierButton)
        Me.Controls.Add(Me.cmdSellItemButton)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonSelectModifyType"
        Me.Size = New System.Drawing.Size(467, 259)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdSpecialFunctionButton As TorreTo.Shell.CommandButton
    Friend WithEvents cmdModifierButton As TorreTo.Shell.CommandButton
    Friend WithEvents cmdSellItemButton As TorreTo.Shell.CommandButton
    Friend WithEvents linkWhatShouldIDo As System.Windows.Forms.LinkLabel

End Class
