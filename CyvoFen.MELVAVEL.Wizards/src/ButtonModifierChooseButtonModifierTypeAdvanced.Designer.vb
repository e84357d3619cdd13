<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ButtonModifierChooseButtonModifierTypeAdvanced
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
        Me.optMaySelectOnlyOne = New VistaRadioButton
        Me.optMaySelectOne = New VistaRadioButton
        Me.optMaySelectMultiple = New VistaRadioButton
        Me.SuspendLayout()
        '
        'linkWhatShouldIDo
        '
        Me.linkWhatShouldIDo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkWhatShouldIDo.Location = New System.Drawing.Point(0, 306)
        Me.linkWhatShouldIDo.Name = "linkWhatShouldIDo"
        Me.linkWhatShouldIDo.Size = New System.Drawing.Size(467, 15)
        Me.linkWhatShouldIDo.TabIndex = 4
        Me.linkWhatShouldIDo.TabStop = True
        Me.linkWhatShouldIDo.Text = "What are modifier behaviors?"
        Me.linkWhatShouldIDo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'optMaySelectOnlyOne
        '
        Me.optMaySelectOnlyOne.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optMaySelectOnlyOne.BackColor = System.Drawing.Color.White
        Me.optMaySelectOnlyOne.Description = ""
        Me.optMaySelectOnlyOne.Image = Nothing
        Me.optMaySelectOnlyOne.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optMaySelectOnlyOne.Location = New System.Drawing.Point(3, 175)
        Me.optMaySelectOnlyOne.Name = "optMaySelectOnlyOne"
        Me.optMaySelectOnlyOne.Size = New System.Drawing.Size(461, 80)
        Me.optMaySelectOnlyOne.TabIndex = 2
        Me.optMaySelectOnlyOne.Text = "Users may only select one modifier from this group"
        '
        'optMaySelectOne
        '
        Me.optMaySelectOne.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optMaySelectOne.BackColor = System.Drawing.Color.White
        Me.optMaySelectOne.Description = ""
        Me.optMaySelectOne.Image = Nothing
        Me.optMaySelectOne.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optMaySelectOne.Location = New System.Drawing.Point(3, 89)
        Me.optMaySelectOne.Name = "optMaySelectOne"
        Me.optMaySelectOne.Size = New System.Drawing.Size(461, 80)
        Me.optMaySelectOne.TabIndex = 1
        Me.optMaySelectOne.Text = "Users may select multiple modifiers within this group but only once"
        '
        'optMaySelectMultiple
        '
        Me.optMaySelectMultiple.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optMaySelectMultiple.BackColor = System.Drawing.Color.White
        Me.optMaySelectMultiple.Description = ""
        Me.optMaySelectMultiple.Image = Nothing
        Me.optMaySelectMultiple.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optMaySelectMultiple.Location = New System.Drawing.Point(3, 3)
        Me.optMaySelectMultiple.Name = "optMaySelectMultiple"
        Me.optMaySelectMultiple.Size = New System.Drawing.Size(461, 80)
        Me.optMaySelectMultiple.TabIndex = 0
        Me.optMaySelectMultiple.Text = "Users may select multiple modifiers within this group more than once"
        '
        'ButtonModifierChooseButtonModifierTypeAdvanced
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.linkWhatShouldIDo)
        Me.Controls.Add(Me.optMaySelectOnlyOne)
        Me.Controls.Add(Me.optMaySelectOne)
        Me.Controls.Add(Me.optMaySelectMultiple)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonModifierChooseButtonModifierTypeAdvanced"
        Me.Size = New System.Drawing.Size(467, 321)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optMaySelectOnlyOne As VistaRadioButton
    Friend WithEvents optMaySelectOne As VistaRadioButton
    Friend WithEvents optMaySelectMultiple As VistaRadioButton
    Friend WithEvents linkWhatShouldIDo As System.Windows.Forms.LinkLabel

End Class
