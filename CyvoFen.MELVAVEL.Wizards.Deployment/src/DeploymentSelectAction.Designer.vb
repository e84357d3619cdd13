<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeploymentSelectAction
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
        Me.cmdDeployBySite = New TorreTo.Shell.CommandButton()
        Me.cmdDeployBySiteGroup = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdDeployBySite
        '
        Me.cmdDeployBySite.BackColor = System.Drawing.Color.White
        Me.cmdDeployBySite.ClickImage = Nothing
        Me.cmdDeployBySite.Description = "Deploy items by site. All projects that the site subscribes to will be deployed."
        Me.cmdDeployBySite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdDeployBySite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdDeployBySite.Image = Nothing
        Me.cmdDeployBySite.Location = New System.Drawing.Point(3, 3)
        Me.cmdDeployBySite.Name = "cmdDeployBySite"
        Me.cmdDeployBySite.Size = New System.Drawing.Size(461, 64)
        Me.cmdDeployBySite.StretchToFit = True
        Me.cmdDeployBySite.TabIndex = 1
        Me.cmdDeployBySite.Text = "Deploy sites"
        '
        'cmdDeployBySiteGroup
        '
        Me.cmdDeployBySiteGroup.BackColor = System.Drawing.Color.White
        Me.cmdDeployBySiteGroup.ClickImage = Nothing
        Me.cmdDeployBySiteGroup.Description = "Deploy items by site group. All projects that each site subscribes to will be dep" & _
            "loyed."
        Me.cmdDeployBySiteGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdDeployBySiteGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdDeployBySiteGroup.Image = Nothing
        Me.cmdDeployBySiteGroup.Location = New System.Drawing.Point(3, 73)
        Me.cmdDeployBySiteGroup.Name = "cmdDeployBySiteGroup"
        Me.cmdDeployBySiteGroup.Size = New System.Drawing.Size(461, 64)
        Me.cmdDeployBySiteGroup.StretchToFit = True
        Me.cmdDeployBySiteGroup.TabIndex = 2
        Me.cmdDeployBySiteGroup.Text = "Deploy site group"
        '
        'DeploymentSelectAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdDeployBySiteGroup)
        Me.Controls.Add(Me.cmdDeployBySite)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "DeploymentSelectAction"
        Me.Size = New System.Drawing.Size(467, 145)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdDeployBySite As TorreTo.Shell.CommandButton
    Friend WithEvents cmdDeployBySiteGroup As TorreTo.Shell.CommandButton
End Class
