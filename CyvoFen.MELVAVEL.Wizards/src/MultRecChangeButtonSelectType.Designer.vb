<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultRecChangeButtonSelectType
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
        Me.linkWhatShouldIDo = New System.Windows.Forms.LinkLabel
        Me.cmdModifiers = New TorreTo.Shell.CommandButton
        Me.cmdSalesItems = New TorreTo.Shell.CommandButton
        Me.cmdFunctions = New TorreTo.Shell.CommandButton
        Me.cmdFunctionModifiers = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'linkWhatShouldIDo
        '
        Me.linkWhatShouldIDo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkWhatShouldIDo.Location = New System.Drawing.Point(0, 288)
        Me.linkWhatShouldIDo.Name = "linkWhatShouldIDo"
        Me.linkWhatShouldIDo.Size = New System.Drawing.Size(496, 15)
        Me.linkWhatShouldIDo.TabIndex = 3
        Me.linkWhatShouldIDo.TabStop = True
        Me.linkWhatShouldIDo.Text = "What should I do?"
        Me.linkWhatShouldIDo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdModifiers
        '
        Me.cmdModifiers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModifiers.BackColor = System.Drawing.Color.White
        Me.cmdModifiers.ClickImage = Nothing
        Me.cmdModifiers.Enabled = False
        Me.cmdModifiers.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdModifiers.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdModifiers.Image = Nothing
        Me.cmdModifiers.Location = New System.Drawing.Point(3, 73)
        Me.cmdModifiers.Name = "cmdModifiers"
        Me.cmdModifiers.Size = New System.Drawing.Size(490, 64)
        Me.cmdModifiers.StretchToFit = True
        Me.cmdModifiers.TabIndex = 1
        Me.cmdModifiers.Text = "Modifiers"
        '
        'cmdSalesItems
        '
        Me.cmdSalesItems.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSalesItems.BackColor = System.Drawing.Color.White
        Me.cmdSalesItems.ClickImage = Nothing
        Me.cmdSalesItems.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdSalesItems.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdSalesItems.Image = Nothing
        Me.cmdSalesItems.Location = New System.Drawing.Point(3, 3)
        Me.cmdSalesItems.Name = "cmdSalesItems"
        Me.cmdSalesItems.Size = New System.Drawing.Size(490, 64)
        Me.cmdSalesItems.StretchToFit = True
        Me.cmdSalesItems.TabIndex = 0
        Me.cmdSalesItems.Text = "Sales Items"
        '
        'cmdFunctions
        '
        Me.cmdFunctions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFunctions.BackColor = System.Drawing.Color.White
        Me.cmdFunctions.ClickImage = Nothing
        Me.cmdFunctions.Enabled = False
        Me.cmdFunctions.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdFunctions.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdFunctions.Image = Nothing
        Me.cmdFunctions.Location = New System.Drawing.Point(3, 143)
        Me.cmdFunctions.Name = "cmdFunctions"
        Me.cmdFunctions.Size = New System.Drawing.Size(490, 64)
        Me.cmdFunctions.StretchToFit = True
        Me.cmdFunctions.TabIndex = 2
        Me.cmdFunctions.Text = "Functions"
        '
        'cmdFunctionModifiers
        '
        Me.cmdFunctionModifiers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFunctionModifiers.BackColor = System.Drawing.Color.White
        Me.cmdFunctionModifiers.ClickImage = Nothing
        Me.cmdFunctionModifiers.Enabled = False
        Me.cmdFunctionModifiers.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdFunctionModifiers.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdFunctionModifiers.Image = Nothing
        Me.cmdFunctionModifiers.Location = New System.Drawing.Point(3, 213)
        Me.cmdFunctionModifiers.Name = "cmdFunctionModifiers"
        Me.cmdFunctionModifiers.Size = New System.Drawing.Size(490, 64)
        Me.cmdFunctionModifiers.StretchToFit = True
        Me.cmdFunctionModifiers.TabIndex = 4
        Me.cmdFunctionModifiers.Text = "Function Modifiers"
        '
        'MultRecChangeButtonSelectType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdFunctionModifiers)
        Me.Controls.Add(Me.cmdFunctions)
        Me.Controls.Add(Me.linkWhatShouldIDo)
        Me.Controls.Add(Me.cmdModifiers)
        Me.Controls.Add(Me.cmdSalesItems)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MultRecChangeButtonSelectType"
        Me.Size = New System.Drawing.Size(496, 303)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents linkWhatShouldIDo As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdModifiers As TorreTo.Shell.CommandButton
    Friend WithEvents cmdSalesItems As TorreTo.Shell.CommandButton
    Friend WithEvents cmdFunctions As TorreTo.Shell.CommandButton
    Friend WithEvents cmdFunctionModifiers As TorreTo.Shell.CommandButton

End Class
