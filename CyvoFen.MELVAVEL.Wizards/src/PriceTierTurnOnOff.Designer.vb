<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class PriceTierTurnOnOff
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
        Me.cmdTurnOnOffTier = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdTurnOnOffTier
        '
        Me.cmdTurnOnOffTier.BackColor = System.Drawing.Color.White
        Me.cmdTurnOnOffTier.ClickImage = Nothing
        Me.cmdTurnOnOffTier.Description = "set at runtime"
        Me.cmdTurnOnOffTier.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdTurnOnOffTier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdTurnOnOffTier.Image = Nothing
        Me.cmdTurnOnOffTier.Location = New System.Drawing.Point(3, 14)
        Me.cmdTurnOnOffTier.Name = "cmdTurnOnOffTier"
        Me.cmdTurnOnOffTier.Size = New System.Drawing.Size(265, 64)
        Me.cmdTurnOnOffTier.StretchToFit = True
        Me.cmdTurnOnOffTier.TabIndex = 1
        Me.cmdTurnOnOffTier.Text = "Set at runtime"
        '
        'PriceTierTurnOnOff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdTurnOnOffTier)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "PriceTierTurnOnOff"
        Me.Size = New System.Drawing.Size(271, 93)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdTurnOnOffTier As TorreTo.Shell.CommandButton

End Class
