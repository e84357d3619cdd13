<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SiteTurnOnOff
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
        Me.cmdTurnSiteOnOff = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdTurnSiteOnOff
        '
        Me.cmdTurnSiteOnOff.BackColor = System.Drawing.Color.White
        Me.cmdTurnSiteOnOff.ClickImage = Nothing
        Me.cmdTurnSiteOnOff.Description = "This site will be activated. All settings have retained their last known values." & _
            ""
        Me.cmdTurnSiteOnOff.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdTurnSiteOnOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdTurnSiteOnOff.Image = Nothing
        Me.cmdTurnSiteOnOff.Location = New System.Drawing.Point(3, 3)
        Me.cmdTurnSiteOnOff.Name = "cmdTurnSiteOnOff"
        Me.cmdTurnSiteOnOff.Size = New System.Drawing.Size(461, 64)
        Me.cmdTurnSiteOnOff.StretchToFit = True
        Me.cmdTurnSiteOnOff.TabIndex = 0
        Me.cmdTurnSiteOnOff.Text = "Yes, turn on this site"
        '
        'SiteTurnOnOff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdTurnSiteOnOff)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "SiteTurnOnOff"
        Me.Size = New System.Drawing.Size(467, 72)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdTurnSiteOnOff As TorreTo.Shell.CommandButton
End Class
