<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ShiftTierTurnOnOff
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
        Me.cmdTurnShiftTierOnOff = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdTurnShiftTierOnOff
        '
        Me.cmdTurnShiftTierOnOff.BackColor = System.Drawing.Color.White
        Me.cmdTurnShiftTierOnOff.ClickImage = Nothing
        Me.cmdTurnShiftTierOnOff.Description = "Set at runtime"
        Me.cmdTurnShiftTierOnOff.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdTurnShiftTierOnOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdTurnShiftTierOnOff.Image = Nothing
        Me.cmdTurnShiftTierOnOff.Location = New System.Drawing.Point(3, 3)
        Me.cmdTurnShiftTierOnOff.Name = "cmdTurnShiftTierOnOff"
        Me.cmdTurnShiftTierOnOff.Size = New System.Drawing.Size(192, 64)
        Me.cmdTurnShiftTierOnOff.StretchToFit = True
        Me.cmdTurnShiftTierOnOff.TabIndex = 0
        Me.cmdTurnShiftTierOnOff.Text = "Set at runtime"
        '
        'ShiftTierTurnOnOff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdTurnShiftTierOnOff)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ShiftTierTurnOnOff"
        Me.Size = New System.Drawing.Size(198, 74)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdTurnShiftTierOnOff As TorreTo.Shell.CommandButton

End Class
