<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SiteGroupTurnOnOff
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
        Me.cmdTurnSiteGroupOnOff = New TorreTo.Shell.CommandButton
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdTurnSiteGroupOnOff
        '
        Me.cmdTurnSiteGroupOnOff.BackColor = System.Drawing.Color.White
        Me.cmdTurnSiteGroupOnOff.ClickImage = Nothing
        Me.cmdTurnSiteGroupOnOff.Description = "Sites can now join this site group. All settings have retained their last known v" & _
            "alues."
        Me.cmdTurnSiteGroupOnOff.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdTurnSiteGroupOnOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdTurnSiteGroupOnOff.Image = Nothing
        Me.cmdTurnSiteGroupOnOff.Location = New System.Drawing.Point(3, 3)
        Me.cmdTurnSiteGroupOnOff.Name = "cmdTurnSiteGroupOnOff"
        Me.cmdTurnSiteGroupOnOff.Size = New System.Drawing.Size(461, 64)
        Me.cmdTurnSiteGroupOnOff.StretchToFit = True
        Me.cmdTurnSiteGroupOnOff.TabIndex = 0
        Me.cmdTurnSiteGroupOnOff.Text = "Yes, turn on this group"
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 70)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(458, 80)
        Me.lblErrorMessage.TabIndex = 1
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'SiteGroupTurnOnOff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.cmdTurnSiteGroupOnOff)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "SiteGroupTurnOnOff"
        Me.Size = New System.Drawing.Size(467, 202)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdTurnSiteGroupOnOff As TorreTo.Shell.CommandButton
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label

End Class
