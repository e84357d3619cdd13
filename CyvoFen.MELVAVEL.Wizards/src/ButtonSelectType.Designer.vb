<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonSelectType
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
        Me.linkWhatShouldIDo = New System.Windows.Forms.LinkLabel
        Me.cmdModifyButton = New TorreTo.Shell.CommandButton
        Me.cmdSellButton = New TorreTo.Shell.CommandButton
        Me.cmdSpecialFunctionButton = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'linkWhatShouldIDo
        '
        Me.linkWhatShouldIDo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkWhatShouldIDo.Location = New System.Drawing.Point(0, 214)
        Me.linkWhatShouldIDo.Name = "linkWhatShouldIDo"
        Me.linkWhatShouldIDo.Size = New System.Drawing.Size(496, 15)
        Me.linkWhatShouldIDo.TabIndex = 3
        Me.linkWhatShouldIDo.TabStop = True
        Me.linkWhatShouldIDo.Text = "What should I do?"
        Me.linkWhatShouldIDo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdModifyButton
        '
        Me.cmdModifyButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModifyButton.BackColor = System.Drawing.Color.White
        Me.cmdModifyButton.ClickImage = Nothing
        Me.cmdModifyButton.Description = "I want to modify a sales item <br>(creates one or many buttons  based on the item" & _
            "s you select.)"
        Me.cmdModifyButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdModifyButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdModifyButton.Image = Nothing
        Me.cmdModifyButton.Location = New System.Drawing.Point(3, 73)
        Me.cmdModifyButton.Name = "cmdModifyButton"
        Me.cmdModifyButton.Size = New System.Drawing.Size(490, 64)
        Me.cmdModifyButton.StretchToFit = True
        Me.cmdModifyButton.TabIndex = 1
        Me.cmdModifyButton.Text = "Modify"
        '
        'cmdSellButton
        '
        Me.cmdSellButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSellButton.BackColor = System.Drawing.Color.White
        Me.cmdSellButton.ClickImage = Nothing
        Me.cmdSellButton.Description = "I want to sell an item <br>(creates one or many buttons based on the items you s" & _
            "elect.)"
        Me.cmdSellButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdSellButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdSellButton.Image = Nothing
        Me.cmdSellButton.Location = New System.Drawing.Point(3, 3)
        Me.cmdSellButton.Name = "cmdSellButton"
        Me.cmdSellButton.Size = New System.Drawing.Size(490, 64)
        Me.cmdSellButton.StretchToFit = True
        Me.cmdSellButton.TabIndex = 0
        Me.cmdSellButton.Text = "Sell"
        '
        'cmdSpecialFunctionButton
        '
        Me.cmdSpecialFunctionButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSpecialFunctionButton.BackColor = System.Drawing.Color.White
        Me.cmdSpecialFunctionButton.ClickImage = Nothing
        Me.cmdSpecialFunctionButton.Description = "I want this button to perform a special function.<br>(creates one or many buttons " & _
            " based on the items you select.)"
        Me.cmdSpecialFunctionButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdSpecialFunctionButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdSpecialFunctionButton.Image = Nothing
        Me.cmdSpecialFunctionButton.Location = New System.Drawing.Point(3, 143)
        Me.cmdSpecialFunctionButton.Name = "cmdSpecialFunctionButton"
        Me.cmdSpecialFunctionButton.Size = New System.Drawing.Size(490, 64)
        Me.cmdSpecialFunctionButton.StretchToFit = True
        Me.cmdSpecialFunctionButton.TabIndex = 2
        Me.cmdSpecialFunctionButton.Text = "Special Function"
        '
        'ButtonSelectType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdSpecialFunctionButton)
        Me.Controls.Add(Me.linkWhatShouldIDo)
        Me.Controls.Add(Me.cmdModifyButton)
        Me.Controls.Add(Me.cmdSellButton)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonSelectType"
        Me.Size = New System.Drawing.Size(496, 229)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents linkWhatShouldIDo As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdModifyButton As TorreTo.Shell.CommandButton
    Friend WithEvents cmdSellButton As TorreTo.Shell.CommandButton
    Friend WithEvents cmdSpecialFunctionButton As TorreTo.Shell.CommandButton
End Class
