<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonModifierSelectModifyAction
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
        Me.cmdUpdateSettings = New TorreTo.Shell.CommandButton
        Me.cmdAddRemoveModifiers = New TorreTo.Shell.CommandButton
        Me.cmdDeleteModifier = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdUpdateSettings
        '
        Me.cmdUpdateSettings.BackColor = System.Drawing.Color.White
        Me.cmdUpdateSettings.ClickImage = Nothing
        Me.cmdUpdateSettings.Description = "I want to change the behavior of this modifier group at the point of sale."
        Me.cmdUpdateSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdUpdateSettings.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdUpdateSettings.Image = Nothing
        Me.cmdUpdateSettings.Location = New System.Drawing.Point(3, 73)
        Me.cmdUpdateSettings.Name = "cmdUpdateSettings"
        Me.cmdUpdateSettings.Size = New System.Drawing.Size(411, 64)
        Me.cmdUpdateSettings.StretchToFit = True
        Me.cmdUpdateSettings.TabIndex = 1
        Me.cmdUpdateSettings.Text = "Change the modifier group behavior"
        '
        'cmdAddRemoveModifiers
        '
        Me.cmdAddRemoveModifiers.BackColor = System.Drawing.Color.White
        Me.cmdAddRemoveModifiers.ClickImage = Nothing
        Me.cmdAddRemoveModifiers.Description = "Enable or disable modifier buttons in this group."
        Me.cmdAddRemoveModifiers.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddRemoveModifiers.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddRemoveModifiers.Image = Nothing
        Me.cmdAddRemoveModifiers.Location = New System.Drawing.Point(3, 3)
        Me.cmdAddRemoveModifiers.Name = "cmdAddRemoveModifiers"
        Me.cmdAddRemoveModifiers.Size = New System.Drawing.Size(411, 64)
        Me.cmdAddRemoveModifiers.StretchToFit = True
        Me.cmdAddRemoveModifiers.TabIndex = 0
        Me.cmdAddRemoveModifiers.Text = "Manage modifiers in this group"
        '
        'cmdDeleteModifier
        '
        Me.cmdDeleteModifier.BackColor = System.Drawing.Color.White
        Me.cmdDeleteModifier.ClickImage = Nothing
        Me.cmdDeleteModifier.Description = "This button will no longer use this modifier group."
        Me.cmdDeleteModifier.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdDeleteModifier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdDeleteModifier.Image = Nothing
        Me.cmdDeleteModifier.Location = New System.Drawing.Point(3, 143)
        Me.cmdDeleteModifier.Name = "cmdDeleteModifier"
        Me.cmdDeleteModifier.Size = New System.Drawing.Size(411, 64)
        Me.cmdDeleteModifier.StretchToFit = True
        Me.cmdDeleteModifier.TabIndex = 2
        Me.cmdDeleteModifier.Text = "Remove this modifier group"
        '
        'ButtonModifierSelectModifyAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdDeleteModifier)
        Me.Controls.Add(Me.cmdUpdateSettings)
        Me.Controls.Add(Me.cmdAddRemoveModifiers)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonModifierSelectModifyAction"
        Me.Size = New System.Drawing.Size(417, 218)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdUpdateSettings As TorreTo.Shell.CommandButton
    Friend WithEvents cmdAddRemoveModifiers As TorreTo.Shell.CommandButton
    Friend WithEvents cmdDeleteModifier As TorreTo.Shell.CommandButton

End Class
