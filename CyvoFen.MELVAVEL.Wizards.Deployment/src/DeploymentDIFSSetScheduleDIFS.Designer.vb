<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class DeploymentDIFSSetScheduleDIFS
    Inherits TorreTo.Shell.Wizard.WizardPage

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeploymentDIFSSetScheduleDIFS))
        Me.lblDate = New System.Windows.Forms.Label()
        Me.dtDate = New System.Windows.Forms.DateTimePicker()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.dtTime = New System.Windows.Forms.DateTimePicker()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.chkImmediate = New System.Windows.Forms.CheckBox()
        Me.grpBox = New System.Windows.Forms.GroupBox()
        Me.chkDeployNow = New VistaRadioButton()
        Me.chkDeployFuture = New VistaRadioButton()
        Me.grpBox.SuspendLayout()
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
        'chkImmediate
        '
        Me.chkImmediate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkImmediate.AutoSize = True
        Me.chkImmediate.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkImmediate.Location = New System.Drawing.Point(6, 22)
        Me.chkImmediate.Name = "chkImmediate"
        Me.chkImmediate.Size = New System.Drawing.Size(509, 64)
        Me.chkImmediate.TabIndex = 9
        Me.chkImmediate.Text = resources.GetString("chkImmediate.Text")
        Me.chkImmediate.UseVisualStyleBackColor = True
        '
        'grpBox
        '
        Me.grpBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpBox.Controls.Add(Me.chkImmediate)
        Me.grpBox.Location = New System.Drawing.Point(3, 164)
        Me.grpBox.Name = "grpBox"
        Me.grpBox.Size = New System.Drawing.Size(618, 100)
        Me.grpBox.TabIndex = 10
        Me.grpBox.TabStop = False
        '
        'chkDeployNow
        '
        Me.chkDeployNow.BackColor = System.Drawing.Color.White
        Me.chkDeployNow.Description = ""
        Me.chkDeployNow.Image = Nothing
        Me.chkDeployNow.ImageType = VistaRadioButton.ImageTypes.CheckShield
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
        Me.chkDeployFuture.ImageType = VistaRadioButton.ImageTypes.HelpShield
        Me.chkDeployFuture.Location = New System.Drawing.Point(0, 0)
        Me.chkDeployFuture.Name = "chkDeployFuture"
        Me.chkDeployFuture.Size = New System.Drawing.Size(467, 80)
        Me.chkDeployFuture.TabIndex = 0
        Me.chkDeployFuture.Text = "This deployment will occur at the specified date and time."
        '
        'DeploymentDIFSSetScheduleDIFS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.grpBox)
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
        Me.grpBox.ResumeLayout(False)
        Me.grpBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkDeployFuture As VistaRadioButton
    Friend WithEvents chkDeployNow As VistaRadioButton
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents dtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents dtTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents chkImmediate As System.Windows.Forms.CheckBox
    Friend WithEvents grpBox As System.Windows.Forms.GroupBox

End Class
