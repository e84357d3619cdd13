<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeploymentIWaySetSchedule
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

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.dtDate = New System.Windows.Forms.DateTimePicker()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.dtTime = New System.Windows.Forms.DateTimePicker()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.chkDeployNow = New CyvoFen.MELVAVEL.Wizards.Deployment.VistaRadioButton()
        Me.chkDeployFuture = New CyvoFen.MELVAVEL.Wizards.Deployment.VistaRadioButton()
        Me.SuspendLayout()
        '
        'lblDate
        '
        Me.lblDate.Location = New System.Drawing.Point(84, 44)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(68, 23)
        Me.lblDate.TabIndex = 4
        Me.lblDate.Text = "Date"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtDate
        '
        Me.dtDate.Location = New System.Drawing.Point(158, 44)
        Me.dtDate.Name = "dtDate"
        Me.dtDate.Size = New System.Drawing.Size(200, 23)
        Me.dtDate.TabIndex = 5
        '
        'lblTime
        '
        Me.lblTime.Location = New System.Drawing.Point(84, 73)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(68, 23)
        Me.lblTime.TabIndex = 6
        Me.lblTime.Text = "Time"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtTime
        '
        Me.dtTime.CustomFormat = "hh:mm tt"
        Me.dtTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtTime.Location = New System.Drawing.Point(158, 73)
        Me.dtTime.Name = "dtTime"
        Me.dtTime.ShowUpDown = True
        Me.dtTime.Size = New System.Drawing.Size(81, 23)
        Me.dtTime.TabIndex = 7
        Me.dtTime.Value = New Date(2010, 1, 16, 4, 0, 0, 0)
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(0, 282)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(494, 64)
        Me.lblErrorMessage.TabIndex = 8
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'chkDeployNow
        '
        Me.chkDeployNow.BackColor = System.Drawing.Color.White
        Me.chkDeployNow.Description = ""
        Me.chkDeployNow.Image = Nothing
        Me.chkDeployNow.ImageType = CyvoFen.MELVAVEL.Wizards.Deployment.VistaRadioButton.ImageTypes.CheckShield
        Me.chkDeployNow.Location = New System.Drawing.Point(0, 102)
        Me.chkDeployNow.Name = "chkDeployNow"
        Me.chkDeployNow.Size = New System.Drawing.Size(467, 92)
        Me.chkDeployNow.TabIndex = 1
        Me.chkDeployNow.Text = "Deploy now."
        '
        'chkDeployFuture
        '
        Me.chkDeployFuture.BackColor = System.Drawing.Color.White
        Me.chkDeployFuture.Checked = True
        Me.chkDeployFuture.Description = ""
        Me.chkDeployFuture.Image = Nothing
        Me.chkDeployFuture.ImageType = CyvoFen.MELVAVEL.Wizards.Deployment.VistaRadioButton.ImageTypes.HelpShield
        Me.chkDeployFuture.Location = New System.Drawing.Point(0, 0)
        Me.chkDeployFuture.Name = "chkDeployFuture"
        Me.chkDeployFuture.Size = New System.Drawing.Size(467, 80)
        Me.chkDeployFuture.TabIndex = 0
        Me.chkDeployFuture.Text = "This deployment will occur at the specified date and time."
        '
        'DeploymentIWaySetSchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.dtTime)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.dtDate)
        Me.Controls.Add(Me.chkDeployNow)
        Me.Controls.Add(Me.chkDeployFuture)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "DeploymentDIFSSetScheduleDIFS"
        Me.Size = New System.Drawing.Size(621, 346)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkDeployFuture As CyvoFen.MELVAVEL.Wizards.Deployment.VistaRadioButton
    Friend WithEvents chkDeployNow As CyvoFen.MELVAVEL.Wizards.Deployment.VistaRadioButton
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents dtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents dtTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label

End Class
