Option Strict Off
Option Explicit On
Partial Class LicenseGUI
	Inherits System.Windows.Forms.UserControl

#Region "Windows Form Designer generated code "
	
	'UserControl overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not nsLicense Is Nothing Then
                nsLicense.Dispose()
            End If
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
	
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    Friend WithEvents grpLicense As System.Windows.Forms.GroupBox
    Friend WithEvents grpStatus As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLicenseBlurb As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblSiteCode As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSiteKey As System.Windows.Forms.TextBox
    Friend WithEvents btActivate As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents imlStatus As System.Windows.Forms.ImageList
    Friend WithEvents btEval As System.Windows.Forms.Button
    Friend WithEvents btStatus As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LicenseGUI))
        Me.grpLicense = New System.Windows.Forms.GroupBox
        Me.lblLicenseBlurb = New System.Windows.Forms.Label
        Me.grpStatus = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.imlStatus = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btStatus = New System.Windows.Forms.Button
        Me.btEval = New System.Windows.Forms.Button
        Me.btActivate = New System.Windows.Forms.Button
        Me.txtSiteKey = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblSiteCode = New System.Windows.Forms.TextBox
        Me.grpLicense.SuspendLayout()
        Me.grpStatus.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpLicense
        '
        Me.grpLicense.Controls.Add(Me.lblLicenseBlurb)
        Me.grpLicense.Location = New System.Drawing.Point(0, 0)
        Me.grpLicense.Name = "grpLicense"
        Me.grpLicense.Size = New System.Drawing.Size(416, 112)
        Me.grpLicense.TabIndex = 2
        Me.grpLicense.TabStop = False
        Me.grpLicense.Text = "  Site License Management"
        '
        'lblLicenseBlurb
        '
        Me.lblLicenseBlurb.Location = New System.Drawing.Point(8, 16)
        Me.lblLicenseBlurb.Name = "lblLicenseBlurb"
        Me.lblLicenseBlurb.Size = New System.Drawing.Size(400, 93)
        Me.lblLicenseBlurb.TabIndex = 0
        '
        'grpStatus
        '
        Me.grpStatus.BackColor = System.Drawing.SystemColors.Control
        Me.grpStatus.Controls.Add(Me.PictureBox1)
        Me.grpStatus.Controls.Add(Me.lblStatus)
        Me.grpStatus.Location = New System.Drawing.Point(0, 112)
        Me.grpStatus.Name = "grpStatus"
        Me.grpStatus.Size = New System.Drawing.Size(416, 64)
        Me.grpStatus.TabIndex = 1
        Me.grpStatus.TabStop = False
        Me.grpStatus.Text = "  Status"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(362, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(3, 16)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(353, 42)
        Me.lblStatus.TabIndex = 0
        Me.lblStatus.Text = "Not Authorized"
        '
        'imlStatus
        '
        Me.imlStatus.ImageStream = CType(resources.GetObject("imlStatus.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlStatus.TransparentColor = System.Drawing.Color.Transparent
        Me.imlStatus.Images.SetKeyName(0, "")
        Me.imlStatus.Images.SetKeyName(1, "")
        Me.imlStatus.Images.SetKeyName(2, "")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btStatus)
        Me.GroupBox2.Controls.Add(Me.btEval)
        Me.GroupBox2.Controls.Add(Me.btActivate)
        Me.GroupBox2.Controls.Add(Me.txtSiteKey)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.lblSiteCode)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 176)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(416, 104)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'btStatus
        '
        Me.btStatus.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btStatus.Location = New System.Drawing.Point(56, 72)
        Me.btStatus.Name = "btStatus"
        Me.btStatus.Size = New System.Drawing.Size(112, 24)
        Me.btStatus.TabIndex = 2
        Me.btStatus.Text = "Refresh Status"
        '
        'btEval
        '
        Me.btEval.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btEval.Location = New System.Drawing.Point(176, 72)
        Me.btEval.Name = "btEval"
        Me.btEval.Size = New System.Drawing.Size(112, 24)
        Me.btEval.TabIndex = 3
        Me.btEval.Text = "Request Eval"
        '
        'btActivate
        '
        Me.btActivate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btActivate.Location = New System.Drawing.Point(296, 72)
        Me.btActivate.Name = "btActivate"
        Me.btActivate.Size = New System.Drawing.Size(112, 24)
        Me.btActivate.TabIndex = 4
        Me.btActivate.Text = "Authorize"
        '
        'txtSiteKey
        '
        Me.txtSiteKey.Location = New System.Drawing.Point(72, 40)
        Me.txtSiteKey.Name = "txtSiteKey"
        Me.txtSiteKey.Size = New System.Drawing.Size(336, 20)
        Me.txtSiteKey.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Site Key: "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Site Code: "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSiteCode
        '
        Me.lblSiteCode.Location = New System.Drawing.Point(72, 16)
        Me.lblSiteCode.Name = "lblSiteCode"
        Me.lblSiteCode.ReadOnly = True
        Me.lblSiteCode.Size = New System.Drawing.Size(336, 20)
        Me.lblSiteCode.TabIndex = 0
        '
        'LicenseGUI
        '
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.grpStatus)
        Me.Controls.Add(Me.grpLicense)
        Me.Name = "LicenseGUI"
        Me.Size = New System.Drawing.Size(416, 280)
        Me.grpLicense.ResumeLayout(False)
        Me.grpStatus.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
