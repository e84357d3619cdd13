<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class SiteSelectModifyAction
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
        Me.cmdModifySettings = New TorreTo.Shell.CommandButton
        Me.cmdTurnSiteOff = New TorreTo.Shell.CommandButton
        Me.cmdDeploy = New TorreTo.Shell.CommandButton
        Me.cmdManageSiteTiers = New TorreTo.Shell.CommandButton
        Me.cmdPrepCategory = New TorreTo.Shell.CommandButton
        Me.cmdPrepSequence = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdModifySettings
        '
        Me.cmdModifySettings.BackColor = System.Drawing.Color.White
        Me.cmdModifySettings.ClickImage = Nothing
        Me.cmdModifySettings.Description = "Settings include site name, tier subscriptions, project subscriptions, etc."
        Me.cmdModifySettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdModifySettings.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdModifySettings.Image = Nothing
        Me.cmdModifySettings.Location = New System.Drawing.Point(3, 3)
        Me.cmdModifySettings.Name = "cmdModifySettings"
        Me.cmdModifySettings.Size = New System.Drawing.Size(461, 64)
        Me.cmdModifySettings.StretchToFit = True
        Me.cmdModifySettings.TabIndex = 0
        Me.cmdModifySettings.Text = "Manage all site settings"
        '
        'cmdTurnSiteOff
        '
        Me.cmdTurnSiteOff.BackColor = System.Drawing.Color.White
        Me.cmdTurnSiteOff.ClickImage = Nothing
        Me.cmdTurnSiteOff.Description = "Disable this site. I don't want to use it anymore."
        Me.cmdTurnSiteOff.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdTurnSiteOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdTurnSiteOff.Image = Nothing
        Me.cmdTurnSiteOff.Location = New System.Drawing.Point(3, 283)
        Me.cmdTurnSiteOff.Name = "cmdTurnSiteOff"
        Me.cmdTurnSiteOff.Size = New System.Drawing.Size(461, 64)
        Me.cmdTurnSiteOff.StretchToFit = True
        Me.cmdTurnSiteOff.TabIndex = 3
        Me.cmdTurnSiteOff.Text = "Turn it off"
        '
        'cmdDeploy
        '
        Me.cmdDeploy.BackColor = System.Drawing.Color.White
        Me.cmdDeploy.ClickImage = Nothing
        Me.cmdDeploy.Description = "All projects that this site subscribes to will be exported."
        Me.cmdDeploy.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdDeploy.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdDeploy.Image = Nothing
        Me.cmdDeploy.Location = New System.Drawing.Point(3, 213)
        Me.cmdDeploy.Name = "cmdDeploy"
        Me.cmdDeploy.Size = New System.Drawing.Size(461, 64)
        Me.cmdDeploy.StretchToFit = True
        Me.cmdDeploy.TabIndex = 2
        Me.cmdDeploy.Text = "Launch a full export for this site"
        '
        'cmdManageSiteTiers
        '
        Me.cmdManageSiteTiers.BackColor = System.Drawing.Color.White
        Me.cmdManageSiteTiers.ClickImage = Nothing
        Me.cmdManageSiteTiers.Description = "Modify tier, language, project, and site group subscriptions."
        Me.cmdManageSiteTiers.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageSiteTiers.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageSiteTiers.Image = Nothing
        Me.cmdManageSiteTiers.Location = New System.Drawing.Point(3, 73)
        Me.cmdManageSiteTiers.Name = "cmdManageSiteTiers"
        Me.cmdManageSiteTiers.Size = New System.Drawing.Size(461, 64)
        Me.cmdManageSiteTiers.StretchToFit = True
        Me.cmdManageSiteTiers.TabIndex = 1
        Me.cmdManageSiteTiers.Text = "Manage subscriptions"
        '
        'cmdPrepCategory
        '
        Me.cmdPrepCategory.BackColor = System.Drawing.Color.White
        Me.cmdPrepCategory.ClickImage = Nothing
        Me.cmdPrepCategory.Description = "Modify prep categories for this site."
        Me.cmdPrepCategory.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdPrepCategory.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdPrepCategory.Image = Nothing
        Me.cmdPrepCategory.Location = New System.Drawing.Point(3, 143)
        Me.cmdPrepCategory.Name = "cmdPrepCategory"
        Me.cmdPrepCategory.Size = New System.Drawing.Size(461, 64)
        Me.cmdPrepCategory.StretchToFit = True
        Me.cmdPrepCategory.TabIndex = 4
        Me.cmdPrepCategory.Text = "Manage Prep Categories"
        '
        'cmdPrepSequence
        '
        Me.cmdPrepSequence.BackColor = System.Drawing.Color.White
        Me.cmdPrepSequence.ClickImage = Nothing
        Me.cmdPrepSequence.Description = "Modify prep sequence for this site."
        Me.cmdPrepSequence.Enabled = False
        Me.cmdPrepSequence.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdPrepSequence.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdPrepSequence.Image = Nothing
        Me.cmdPrepSequence.Location = New System.Drawing.Point(3, 353)
        Me.cmdPrepSequence.Name = "cmdPrepSequence"
        Me.cmdPrepSequence.Size = New System.Drawing.Size(461, 64)
        Me.cmdPrepSequence.StretchToFit = True
        Me.cmdPrepSequence.TabIndex = 5
        Me.cmdPrepSequence.Text = "Manage Prep Sequence"
        Me.cmdPrepSequence.Visible = False
        '
        'SiteSelectModifyAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdPrepSequence)
        Me.Controls.Add(Me.cmdPrepCategory)
        Me.Controls.Add(Me.cmdManageSiteTiers)
        Me.Controls.Add(Me.cmdDeploy)
        Me.Controls.Add(Me.cmdTurnSiteOff)
        Me.Controls.Add(Me.cmdModifySettings)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "SiteSelectModifyAction"
        Me.Size = New System.Drawing.Size(467, 424)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdModifySettings As TorreTo.Shell.CommandButton
    Friend WithEvents cmdTurnSiteOff As TorreTo.Shell.CommandButton
    Friend WithEvents cmdDeploy As TorreTo.Shell.CommandButton
    Friend WithEvents cmdManageSiteTiers As TorreTo.Shell.CommandButton
    Friend WithEvents cmdPrepCategory As TorreTo.Shell.CommandButton
    Friend WithEvents cmdPrepSequence As TorreTo.Shell.CommandButton

End Class
