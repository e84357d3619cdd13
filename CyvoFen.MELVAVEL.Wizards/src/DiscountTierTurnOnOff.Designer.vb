<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class DiscountTierTurnOnOff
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
        Me.cmdTurnDiscountTierOnOff = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdTurnDiscountTierOnOff
        '
        Me.cmdTurnDiscountTierOnOff.BackColor = System.Drawing.Color.White
        Me.cmdTurnDiscountTierOnOff.ClickImage = Nothing
        Me.cmdTurnDiscountTierOnOff.Description = "Set at runtime"
        Me.cmdTurnDiscountTierOnOff.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdTurnDiscountTierOnOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdTurnDiscountTierOnOff.Image = Nothing
        Me.cmdTurnDiscountTierOnOff.Location = New System.Drawing.Point(3, 3)
        Me.cmdTurnDiscountTierOnOff.Name = "cmdTurnDiscountTierOnOff"
        Me.cmdTurnDiscountTierOnOff.Size = New System.Drawing.Size(268, 64)
        Me.cmdTurnDiscountTierOnOff.StretchToFit = True
        Me.cmdTurnDiscountTierOnOff.TabIndex = 0
        Me.cmdTurnDiscountTierOnOff.Text = "Set at runtime"
        '
        'DiscountTierTurnOnOff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdTurnDiscountTierOnOff)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "DiscountTierTurnOnOff"
        Me.Size = New System.Drawing.Size(274, 77)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdTurnDiscountTierOnOff As TorreTo.Shell.CommandButton

End Class
