<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaxTierTurnOnOff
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
        Me.cmdTurnTaxTierOnOff = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdTurnTaxTierOnOff
        '
        Me.cmdTurnTaxTierOnOff.BackColor = System.Drawing.Color.White
        Me.cmdTurnTaxTierOnOff.ClickImage = Nothing
        Me.cmdTurnTaxTierOnOff.Description = "Set at runtime"
        Me.cmdTurnTaxTierOnOff.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdTurnTaxTierOnOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdTurnTaxTierOnOff.Image = Nothing
        Me.cmdTurnTaxTierOnOff.Location = New System.Drawing.Point(3, 3)
        Me.cmdTurnTaxTierOnOff.Name = "cmdTurnTaxTierOnOff"
        Me.cmdTurnTaxTierOnOff.Size = New System.Drawing.Size(155, 64)
        Me.cmdTurnTaxTierOnOff.StretchToFit = True
        Me.cmdTurnTaxTierOnOff.TabIndex = 0
        Me.cmdTurnTaxTierOnOff.Text = "Set at runtime"
        '
        'TaxTierTurnOnOff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdTurnTaxTierOnOff)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "TaxTierTurnOnOff"
        Me.Size = New System.Drawing.Size(161, 77)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdTurnTaxTierOnOff As TorreTo.Shell.CommandButton

End Class
