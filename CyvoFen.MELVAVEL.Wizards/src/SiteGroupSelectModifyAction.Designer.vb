<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SiteGroupSelectModifyAction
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
    Me.cmdChangeSettings = New TorreTo.Shell.CommandButton()
    Me.cmdTurnSiteGroupOff = New TorreTo.Shell.CommandButton()
    Me.cmdDeploySiteGroup = New TorreTo.Shell.CommandButton()
    Me.SuspendLayout()
    '
    'cmdChangeSettings
    '
    Me.cmdChangeSettings.BackColor = System.Drawing.Color.White
    Me.cmdChangeSettings.ClickImage = Nothing
    Me.cmdChangeSettings.Description = "Settings include name and description, and site assignments."
    Me.cmdChangeSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.cmdChangeSettings.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
    Me.cmdChangeSettings.Image = Nothing
    Me.cmdChangeSettings.Location = New System.Drawing.Point(3, 3)
    Me.cmdChangeSettings.Name = "cmdChangeSettings"
    Me.cmdChangeSettings.Size = New System.Drawing.Size(461, 64)
    Me.cmdChangeSettings.StretchToFit = True
    Me.cmdChangeSettings.TabIndex = 0
    Me.cmdChangeSettings.Text = "Change its settings"
    '
    'cmdTurnSiteGroupOff
    '
    Me.cmdTurnSiteGroupOff.BackColor = System.Drawing.Color.White
    Me.cmdTurnSiteGroupOff.ClickImage = Nothing
    Me.cmdTurnSiteGroupOff.Description = "Disable this group."
    Me.cmdTurnSiteGroupOff.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.cmdTurnSiteGroupOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
    Me.cmdTurnSiteGroupOff.Image = Nothing
    Me.cmdTurnSiteGroupOff.Location = New System.Drawing.Point(3, 73)
    Me.cmdTurnSiteGroupOff.Name = "cmdTurnSiteGroupOff"
    Me.cmdTurnSiteGroupOff.Size = New System.Drawing.Size(461, 64)
    Me.cmdTurnSiteGroupOff.StretchToFit = True
    Me.cmdTurnSiteGroupOff.TabIndex = 1
    Me.cmdTurnSiteGroupOff.Text = "Turn it off"
    '
    'cmdDeploySiteGroup
    '
    Me.cmdDeploySiteGroup.BackColor = System.Drawing.Color.White
    Me.cmdDeploySiteGroup.ClickImage = Nothing
    Me.cmdDeploySiteGroup.Description = "Deploy this site group"
    Me.cmdDeploySiteGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.cmdDeploySiteGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
    Me.cmdDeploySiteGroup.Image = Nothing
    Me.cmdDeploySiteGroup.Location = New System.Drawing.Point(3, 143)
    Me.cmdDeploySiteGroup.Name = "cmdDeploySiteGroup"
    Me.cmdDeploySiteGroup.Size = New System.Drawing.Size(461, 64)
    Me.cmdDeploySiteGroup.StretchToFit = True
    Me.cmdDeploySiteGroup.TabIndex = 2
    Me.cmdDeploySiteGroup.Text = "Deploy"
    '
    'SiteGroupSelectModifyAction
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.Transparent
    Me.Controls.Add(Me.cmdDeploySiteGroup)
    Me.Controls.Add(Me.cmdTurnSiteGroupOff)
    Me.Controls.Add(Me.cmdChangeSettings)
    Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
    Me.Margin = New System.Windows.Forms.Padding(0)
    Me.Name = "SiteGroupSelectModifyAction"
    Me.Size = New System.Drawing.Size(467, 214)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents cmdChangeSettings As TorreTo.Shell.CommandButton
  Friend WithEvents cmdTurnSiteGroupOff As TorreTo.Shell.CommandButton
  Friend WithEvents cmdDeploySiteGroup As TorreTo.Shell.CommandButton
End Class
