<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaxRateTierTurnOnOff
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
        Me.cmdTurnTaxRateTierOnOff = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdTurnTaxRateTierOnOff
        '
        Me.cmdTurnTaxRateTierOnOff.BackColor = System.Drawing.Color.White
        Me.cmdTurnTaxRateTierOnOff.ClickImage = Nothing
        Me.cmdTurnTaxRateTierOnOff.Description = "Set at runtime"
        Me.cmdTurnTaxRateTierOnOff.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdTurnTaxRateTierOnOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdTurnTaxRateTierOnOff.Image = Nothing
        Me.cmdTurnTaxRateTierOnOff.Location = New System.Drawing.Point(3, 3)
        Me.cmdTurnTaxRateTierOnOff.Name = "cmdTurnTaxRateTierOnOff"
        Me.cmdTurnTaxRateTierOnOff.Size = New System.Drawing.Size(155, 64)
        Me.cmdTurnTaxRateTierOnOff.StretchToFit = True
        Me.cmdTurnTaxRateTierOnOff.TabIndex = 0
        Me.cmdTurnTaxRateTierOnOff.Text = "Set at runtime"
        '
        'TaxRateTierTurnOnOff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdTurnTaxRateTierOnOff)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "TaxRateTierTurnOnOff"
        Me.Size = New System.Drawing.Size(161, 77)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdTurnTaxRateTierOnOff As TorreTo.Shell.CommandButton

End Class
