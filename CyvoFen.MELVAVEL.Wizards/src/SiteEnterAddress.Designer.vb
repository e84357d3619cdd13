<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SiteEnterAddress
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
        Me.lnkHelpLink = New System.Windows.Forms.LinkLabel()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.txtAddress1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblHeaderText1 = New System.Windows.Forms.Label()
        Me.txtAddress2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtCity = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtZipCode = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblHeaderText2 = New System.Windows.Forms.Label()
        Me.txtPhoneNumber = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtState = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SuspendLayout()
        '
        'lnkHelpLink
        '
        Me.lnkHelpLink.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpLink.Location = New System.Drawing.Point(0, 289)
        Me.lnkHelpLink.Name = "lnkHelpLink"
        Me.lnkHelpLink.Size = New System.Drawing.Size(467, 15)
        Me.lnkHelpLink.TabIndex = 9
        Me.lnkHelpLink.TabStop = True
        Me.lnkHelpLink.Text = "Help Link"
        Me.lnkHelpLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkHelpLink.Visible = False
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 200)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(461, 80)
        Me.lblErrorMessage.TabIndex = 8
        Me.lblErrorMessage.Visible = False
        '
        'txtAddress1
        '
        Me.txtAddress1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtAddress1.Border.Class = "TextBoxBorder"
        Me.txtAddress1.Location = New System.Drawing.Point(3, 18)
        Me.txtAddress1.MaxLength = 254
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(461, 23)
        Me.txtAddress1.TabIndex = 1
        Me.txtAddress1.WatermarkText = "Address 1"
        '
        'lblHeaderText1
        '
        Me.lblHeaderText1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeaderText1.Location = New System.Drawing.Point(0, 0)
        Me.lblHeaderText1.Name = "lblHeaderText1"
        Me.lblHeaderText1.Size = New System.Drawing.Size(467, 15)
        Me.lblHeaderText1.TabIndex = 0
        Me.lblHeaderText1.Text = "Address"
        Me.lblHeaderText1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAddress2
        '
        Me.txtAddress2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtAddress2.Border.Class = "TextBoxBorder"
        Me.txtAddress2.Location = New System.Drawing.Point(3, 47)
        Me.txtAddress2.MaxLength = 254
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(461, 23)
        Me.txtAddress2.TabIndex = 2
        Me.txtAddress2.WatermarkText = "Address 2"
        '
        'txtCity
        '
        Me.txtCity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtCity.Border.Class = "TextBoxBorder"
        Me.txtCity.Location = New System.Drawing.Point(3, 76)
        Me.txtCity.MaxLength = 254
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(218, 23)
        Me.txtCity.TabIndex = 3
        Me.txtCity.WatermarkText = "City"
        '
        'txtZipCode
        '
        Me.txtZipCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtZipCode.Border.Class = "TextBoxBorder"
        Me.txtZipCode.Location = New System.Drawing.Point(349, 76)
        Me.txtZipCode.MaxLength = 49
        Me.txtZipCode.Name = "txtZipCode"
        Me.txtZipCode.Size = New System.Drawing.Size(115, 23)
        Me.txtZipCode.TabIndex = 5
        Me.txtZipCode.WatermarkText = "Zip Code"
        '
        'lblHeaderText2
        '
        Me.lblHeaderText2.Location = New System.Drawing.Point(0, 130)
        Me.lblHeaderText2.Name = "lblHeaderText2"
        Me.lblHeaderText2.Size = New System.Drawing.Size(467, 15)
        Me.lblHeaderText2.TabIndex = 6
        Me.lblHeaderText2.Text = "Phone Number"
        Me.lblHeaderText2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPhoneNumber
        '
        Me.txtPhoneNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtPhoneNumber.Border.Class = "TextBoxBorder"
        Me.txtPhoneNumber.Location = New System.Drawing.Point(3, 148)
        Me.txtPhoneNumber.MaxLength = 49
        Me.txtPhoneNumber.Name = "txtPhoneNumber"
        Me.txtPhoneNumber.Size = New System.Drawing.Size(218, 23)
        Me.txtPhoneNumber.TabIndex = 7
        '
        'txtState
        '
        Me.txtState.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtState.Border.Class = "TextBoxBorder"
        Me.txtState.Location = New System.Drawing.Point(227, 76)
        Me.txtState.MaxLength = 254
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(116, 23)
        Me.txtState.TabIndex = 4
        Me.txtState.WatermarkText = "State"
        '
        'SiteEnterAddress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.txtState)
        Me.Controls.Add(Me.txtPhoneNumber)
        Me.Controls.Add(Me.lblHeaderText2)
        Me.Controls.Add(Me.txtZipCode)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(Me.txtAddress2)
        Me.Controls.Add(Me.lnkHelpLink)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.txtAddress1)
        Me.Controls.Add(Me.lblHeaderText1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "SiteEnterAddress"
        Me.Size = New System.Drawing.Size(467, 304)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkHelpLink As System.Windows.Forms.LinkLabel
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblHeaderText1 As System.Windows.Forms.Label
    Friend WithEvents txtAddress2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtCity As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtZipCode As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblHeaderText2 As System.Windows.Forms.Label
    Friend WithEvents txtPhoneNumber As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtState As DevComponents.DotNetBar.Controls.TextBoxX

End Class
