<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WorkstationEnterName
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WorkstationEnterName))
        Me.lblName = New System.Windows.Forms.Label
        Me.txtName = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.lblSiteDescription = New System.Windows.Forms.Label
        Me.lblDescriptionInformation = New System.Windows.Forms.Label
        Me.txtDescription = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblMacAddress = New System.Windows.Forms.Label
        Me.txtMacAddress = New System.Windows.Forms.MaskedTextBox
        Me.chkAssigned = New System.Windows.Forms.CheckBox
        Me.chkDeployPOSiMenuChangesToRemoteUNCPath = New System.Windows.Forms.CheckBox
        Me.lblUncPath = New System.Windows.Forms.Label
        Me.txtDeployUncPath = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txtDeployUserName = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblDeployUserName = New System.Windows.Forms.Label
        Me.lblDeployPassword = New System.Windows.Forms.Label
        Me.txtDeployPassword = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblName.Location = New System.Drawing.Point(0, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(523, 15)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Workstation name"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtName.Border.Class = "TextBoxBorder"
        Me.txtName.Location = New System.Drawing.Point(3, 18)
        Me.txtName.MaxLength = 254
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(517, 23)
        Me.txtName.TabIndex = 0
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 314)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(517, 93)
        Me.lblErrorMessage.TabIndex = 6
        Me.lblErrorMessage.Text = "lblErrorMessage"
        Me.lblErrorMessage.Visible = False
        '
        'lblSiteDescription
        '
        Me.lblSiteDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSiteDescription.Location = New System.Drawing.Point(0, 44)
        Me.lblSiteDescription.Name = "lblSiteDescription"
        Me.lblSiteDescription.Size = New System.Drawing.Size(520, 15)
        Me.lblSiteDescription.TabIndex = 3
        Me.lblSiteDescription.Text = "Workstation Description"
        Me.lblSiteDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDescriptionInformation
        '
        Me.lblDescriptionInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescriptionInformation.Location = New System.Drawing.Point(3, 314)
        Me.lblDescriptionInformation.Name = "lblDescriptionInformation"
        Me.lblDescriptionInformation.Size = New System.Drawing.Size(517, 109)
        Me.lblDescriptionInformation.TabIndex = 5
        Me.lblDescriptionInformation.Text = resources.GetString("lblDescriptionInformation.Text")
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtDescription.Border.Class = "TextBoxBorder"
        Me.txtDescription.Location = New System.Drawing.Point(3, 62)
        Me.txtDescription.MaxLength = 254
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(517, 23)
        Me.txtDescription.TabIndex = 1
        '
        'lblMacAddress
        '
        Me.lblMacAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMacAddress.Location = New System.Drawing.Point(3, 88)
        Me.lblMacAddress.Name = "lblMacAddress"
        Me.lblMacAddress.Size = New System.Drawing.Size(520, 15)
        Me.lblMacAddress.TabIndex = 7
        Me.lblMacAddress.Text = "Mac Address"
        Me.lblMacAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMacAddress
        '
        Me.txtMacAddress.AllowPromptAsInput = False
        Me.txtMacAddress.Location = New System.Drawing.Point(3, 106)
        Me.txtMacAddress.Mask = ">aa\-aa\-aa\-aa\-aa\-aa"
        Me.txtMacAddress.Name = "txtMacAddress"
        Me.txtMacAddress.PromptChar = Global.Microsoft.VisualBasic.ChrW(35)
        Me.txtMacAddress.Size = New System.Drawing.Size(517, 23)
        Me.txtMacAddress.TabIndex = 8
        Me.txtMacAddress.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'chkAssigned
        '
        Me.chkAssigned.AutoSize = True
        Me.chkAssigned.Enabled = False
        Me.chkAssigned.Location = New System.Drawing.Point(6, 135)
        Me.chkAssigned.Name = "chkAssigned"
        Me.chkAssigned.Size = New System.Drawing.Size(455, 19)
        Me.chkAssigned.TabIndex = 9
        Me.chkAssigned.Text = "This workstation has been bound to a CyvoFen Communications Services Client."
        Me.chkAssigned.UseVisualStyleBackColor = True
        '
        'chkDeployPOSiMenuChangesToRemoteUNCPath
        '
        Me.chkDeployPOSiMenuChangesToRemoteUNCPath.AutoSize = True
        Me.chkDeployPOSiMenuChangesToRemoteUNCPath.Location = New System.Drawing.Point(29, 160)
        Me.chkDeployPOSiMenuChangesToRemoteUNCPath.Name = "chkDeployPOSiMenuChangesToRemoteUNCPath"
        Me.chkDeployPOSiMenuChangesToRemoteUNCPath.Size = New System.Drawing.Size(376, 19)
        Me.chkDeployPOSiMenuChangesToRemoteUNCPath.TabIndex = 10
        Me.chkDeployPOSiMenuChangesToRemoteUNCPath.Text = "Deploy POSi Menu Changes to a remote workstation via UNC Path"
        Me.chkDeployPOSiMenuChangesToRemoteUNCPath.UseVisualStyleBackColor = True
        '
        'lblUncPath
        '
        Me.lblUncPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUncPath.AutoSize = True
        Me.lblUncPath.Location = New System.Drawing.Point(26, 182)
        Me.lblUncPath.Name = "lblUncPath"
        Me.lblUncPath.Size = New System.Drawing.Size(339, 15)
        Me.lblUncPath.TabIndex = 13
        Me.lblUncPath.Text = "UNC Path to the Point Of Sale computer. (\\<server>\<share>)"
        Me.lblUncPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDeployUncPath
        '
        Me.txtDeployUncPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtDeployUncPath.Border.Class = "TextBoxBorder"
        Me.txtDeployUncPath.Enabled = False
        Me.txtDeployUncPath.Location = New System.Drawing.Point(29, 200)
        Me.txtDeployUncPath.MaxLength = 254
        Me.txtDeployUncPath.Name = "txtDeployUncPath"
        Me.txtDeployUncPath.Size = New System.Drawing.Size(491, 23)
        Me.txtDeployUncPath.TabIndex = 14
        '
        'txtDeployUserName
        '
        Me.txtDeployUserName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtDeployUserName.Border.Class = "TextBoxBorder"
        Me.txtDeployUserName.Enabled = False
        Me.txtDeployUserName.Location = New System.Drawing.Point(29, 244)
        Me.txtDeployUserName.MaxLength = 254
        Me.txtDeployUserName.Name = "txtDeployUserName"
        Me.txtDeployUserName.Size = New System.Drawing.Size(491, 23)
        Me.txtDeployUserName.TabIndex = 15
        '
        'lblDeployUserName
        '
        Me.lblDeployUserName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDeployUserName.Location = New System.Drawing.Point(26, 226)
        Me.lblDeployUserName.Name = "lblDeployUserName"
        Me.lblDeployUserName.Size = New System.Drawing.Size(494, 15)
        Me.lblDeployUserName.TabIndex = 16
        Me.lblDeployUserName.Text = "User Name"
        Me.lblDeployUserName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDeployPassword
        '
        Me.lblDeployPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDeployPassword.Location = New System.Drawing.Point(29, 270)
        Me.lblDeployPassword.Name = "lblDeployPassword"
        Me.lblDeployPassword.Size = New System.Drawing.Size(494, 15)
        Me.lblDeployPassword.TabIndex = 17
        Me.lblDeployPassword.Text = "Password"
        Me.lblDeployPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDeployPassword
        '
        Me.txtDeployPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtDeployPassword.Border.Class = "TextBoxBorder"
        Me.txtDeployPassword.Enabled = False
        Me.txtDeployPassword.Location = New System.Drawing.Point(29, 288)
        Me.txtDeployPassword.MaxLength = 254
        Me.txtDeployPassword.Name = "txtDeployPassword"
        Me.txtDeployPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtDeployPassword.Size = New System.Drawing.Size(491, 23)
        Me.txtDeployPassword.TabIndex = 18
        '
        'WorkstationEnterName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.txtDeployPassword)
        Me.Controls.Add(Me.lblDeployPassword)
        Me.Controls.Add(Me.lblDeployUserName)
        Me.Controls.Add(Me.txtDeployUserName)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.txtDeployUncPath)
        Me.Controls.Add(Me.lblUncPath)
        Me.Controls.Add(Me.chkDeployPOSiMenuChangesToRemoteUNCPath)
        Me.Controls.Add(Me.chkAssigned)
        Me.Controls.Add(Me.txtMacAddress)
        Me.Controls.Add(Me.lblMacAddress)
        Me.Controls.Add(Me.lblDescriptionInformation)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblSiteDescription)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "WorkstationEnterName"
        Me.Size = New System.Drawing.Size(523, 407)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblSiteDescription As System.Windows.Forms.Label
    Friend WithEvents lblDescriptionInformation As System.Windows.Forms.Label
    Friend WithEvents txtDescription As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblMacAddress As System.Windows.Forms.Label
    Friend WithEvents txtMacAddress As System.Windows.Forms.MaskedTextBox
    Friend WithEvents chkAssigned As System.Windows.Forms.CheckBox
    Friend WithEvents chkDeployPOSiMenuChangesToRemoteUNCPath As System.Windows.Forms.CheckBox
    Friend WithEvents lblUncPath As System.Windows.Forms.Label
    Friend WithEvents txtDeployUncPath As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtDeployUserName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblDeployUserName As System.Windows.Forms.Label
    Friend WithEvents lblDeployPassword As System.Windows.Forms.Label
    Friend WithEvents txtDeployPassword As DevComponents.DotNetBar.Controls.TextBoxX

End Class
