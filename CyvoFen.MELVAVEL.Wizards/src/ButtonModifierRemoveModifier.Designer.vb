<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ButtonModifierRemoveModifier
    Inherits TorreTo.Shell.Wizard.WizardPage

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
        Me.cmdAddRemoveModifiers = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdAddRemoveModifiers
        '
        Me.cmdAddRemoveModifiers.BackColor = System.Drawing.Color.White
        Me.cmdAddRemoveModifiers.ClickImage = Nothing
        Me.cmdAddRemoveModifiers.Description = "Remove this modifier group.<br>This button will no longer use this group."
        Me.cmdAddRemoveModifiers.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddRemoveModifiers.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddRemoveModifiers.Image = Nothing
        Me.cmdAddRemoveModifiers.Location = New System.Drawing.Point(3, 3)
        Me.cmdAddRemoveModifiers.Name = "cmdAddRemoveModifiers"
        Me.cmdAddRemoveModifiers.Size = New System.Drawing.Size(357, 64)
        Me.cmdAddRemoveModifiers.StretchToFit = True
        Me.cmdAddRemoveModifiers.TabIndex = 1
        Me.cmdAddRemoveModifiers.Text = "I'm sure, remove this modifier group"
        '
        'ButtonModifierRemoveModifier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdAddRemoveModifiers)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonModifierRemoveModifier"
        Me.Size = New System.Drawing.Size(363, 77)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdAddRemoveModifiers As TorreTo.Shell.CommandButton

End Class
