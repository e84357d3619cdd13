<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ModifierGroupTurnOnOff
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdTurnOnOff = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdTurnOnOff
        '
        Me.cmdTurnOnOff.BackColor = System.Drawing.Color.White
        Me.cmdTurnOnOff.ClickImage = Nothing
        Me.cmdTurnOnOff.Description = "Set at runtime"
        Me.cmdTurnOnOff.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdTurnOnOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdTurnOnOff.Image = Nothing
        Me.cmdTurnOnOff.Location = New System.Drawing.Point(3, 3)
        Me.cmdTurnOnOff.Name = "cmdTurnOnOff"
        Me.cmdTurnOnOff.Size = New System.Drawing.Size(268, 64)
        Me.cmdTurnOnOff.StretchToFit = True
        Me.cmdTurnOnOff.TabIndex = 0
        Me.cmdTurnOnOff.Text = "Set at runtime"
        '
        'ModifierGroupTurnOnOff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdTurnOnOff)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ModifierGroupTurnOnOff"
        Me.Size = New System.Drawing.Size(274, 77)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdTurnOnOff As TorreTo.Shell.CommandButton
End Class
