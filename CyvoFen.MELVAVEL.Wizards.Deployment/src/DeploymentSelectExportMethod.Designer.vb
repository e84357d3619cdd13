<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class DeploymentSelectExportMethod
    Inherits TorreTo.Shell.Wizard.WizardPage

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
        Me.cmdExportLandingPad = New TorreTo.Shell.CommandButton
        Me.cmdExportPath = New TorreTo.Shell.CommandButton
        Me.cmdDIFS = New TorreTo.Shell.CommandButton
        Me.cmdExportIWay = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdExportLandingPad
        '
        Me.cmdExportLandingPad.BackColor = System.Drawing.Color.White
        Me.cmdExportLandingPad.ClickImage = Nothing
        Me.cmdExportLandingPad.Description = "Use an existing Landing Pad installation to export the files to the site folders" & _
            "."
        Me.cmdExportLandingPad.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdExportLandingPad.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdExportLandingPad.Image = Nothing
        Me.cmdExportLandingPad.Location = New System.Drawing.Point(3, 143)
        Me.cmdExportLandingPad.Name = "cmdExportLandingPad"
        Me.cmdExportLandingPad.Size = New System.Drawing.Size(461, 64)
        Me.cmdExportLandingPad.StretchToFit = True
        Me.cmdExportLandingPad.TabIndex = 2
        Me.cmdExportLandingPad.Text = "Export to Rockets"
        '
        'cmdExportPath
        '
        Me.cmdExportPath.BackColor = System.Drawing.Color.White
        Me.cmdExportPath.ClickImage = Nothing
        Me.cmdExportPath.Description = "Export the files to a folder structure that will contain a folder for each site."
        Me.cmdExportPath.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdExportPath.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdExportPath.Image = Nothing
        Me.cmdExportPath.Location = New System.Drawing.Point(3, 73)
        Me.cmdExportPath.Name = "cmdExportPath"
        Me.cmdExportPath.Size = New System.Drawing.Size(461, 64)
        Me.cmdExportPath.StretchToFit = True
        Me.cmdExportPath.TabIndex = 1
        Me.cmdExportPath.Text = "Export to Path"
        '
        'cmdDIFS
        '
        Me.cmdDIFS.BackColor = System.Drawing.Color.White
        Me.cmdDIFS.ClickImage = Nothing
        Me.cmdDIFS.Description = "Deploy directly to the site. Schedule a deployment for a future date or time, or " & _
            "deploy now."
        Me.cmdDIFS.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdDIFS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdDIFS.Image = Nothing
        Me.cmdDIFS.Location = New System.Drawing.Point(3, 3)
        Me.cmdDIFS.Name = "cmdDIFS"
        Me.cmdDIFS.Size = New System.Drawing.Size(461, 64)
        Me.cmdDIFS.StretchToFit = True
        Me.cmdDIFS.TabIndex = 0
        Me.cmdDIFS.Text = "Deploy to Site"
        '
        'cmdExportIWay
        '
        Me.cmdExportIWay.BackColor = System.Drawing.Color.White
        Me.cmdExportIWay.ClickImage = Nothing
        Me.cmdExportIWay.Description = "Create a set of files to be destibuted via the Enhanced Deployment system."
        Me.cmdExportIWay.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdExportIWay.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdExportIWay.Image = Nothing
        Me.cmdExportIWay.Location = New System.Drawing.Point(3, 213)
        Me.cmdExportIWay.Name = "cmdExportIWay"
        Me.cmdExportIWay.Size = New System.Drawing.Size(461, 64)
        Me.cmdExportIWay.StretchToFit = True
        Me.cmdExportIWay.TabIndex = 3
        Me.cmdExportIWay.Text = "Enhanced Deployment"
        '
        'DeploymentSelectExportMethod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdExportIWay)
        Me.Controls.Add(Me.cmdDIFS)
        Me.Controls.Add(Me.cmdExportPath)
        Me.Controls.Add(Me.cmdExportLandingPad)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "DeploymentSelectExportMethod"
        Me.Size = New System.Drawing.Size(467, 272)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdExportLandingPad As TorreTo.Shell.CommandButton
    Friend WithEvents cmdExportPath As TorreTo.Shell.CommandButton
    Friend WithEvents cmdDIFS As TorreTo.Shell.CommandButton
    Friend WithEvents cmdExportIWay As TorreTo.Shell.CommandButton

End Class
