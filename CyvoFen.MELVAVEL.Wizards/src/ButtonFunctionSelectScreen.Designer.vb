<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonFunctionSelectScreen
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
        Me.lblAlternateScreenName = New System.Windows.Forms.Label
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.cmbScreens = New System.Windows.Forms.ComboBox
        Me.lblDescriptionInformation = New System.Windows.Forms.Label
        Me.cmdAddScreen = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'lblAlternateScreenName
        '
        Me.lblAlternateScreenName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAlternateScreenName.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlternateScreenName.Location = New System.Drawing.Point(0, 0)
        Me.lblAlternateScreenName.Name = "lblAlternateScreenName"
        Me.lblAlternateScreenName.Size = New System.Drawing.Size(360, 15)
        Me.lblAlternateScreenName.TabIndex = 0
        Me.lblAlternateScreenName.Text = "Select a screen"
        Me.lblAlternateScreenName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 161)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(354, 50)
        Me.lblErrorMessage.TabIndex = 3
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'cmbScreens
        '
        Me.cmbScreens.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbScreens.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScreens.FormattingEnabled = True
        Me.cmbScreens.Location = New System.Drawing.Point(3, 18)
        Me.cmbScreens.Name = "cmbScreens"
        Me.cmbScreens.Size = New System.Drawing.Size(354, 23)
        Me.cmbScreens.TabIndex = 1
        '
        'lblDescriptionInformation
        '
        Me.lblDescriptionInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescriptionInformation.Location = New System.Drawing.Point(3, 60)
        Me.lblDescriptionInformation.Name = "lblDescriptionInformation"
        Me.lblDescriptionInformation.Size = New System.Drawing.Size(354, 80)
        Me.lblDescriptionInformation.TabIndex = 2
        '
        'cmdAddScreen
        '
        Me.cmdAddScreen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAddScreen.BackColor = System.Drawing.Color.White
        Me.cmdAddScreen.ClickImage = Nothing
        Me.cmdAddScreen.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddScreen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddScreen.Image = Nothing
        Me.cmdAddScreen.Location = New System.Drawing.Point(3, 214)
        Me.cmdAddScreen.Name = "cmdAddScreen"
        Me.cmdAddScreen.Size = New System.Drawing.Size(354, 64)
        Me.cmdAddScreen.StretchToFit = True
        Me.cmdAddScreen.TabIndex = 4
        Me.cmdAddScreen.Text = "Add a screen"
        '
        'ButtonFunctionSelectScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdAddScreen)
        Me.Controls.Add(Me.lblDescriptionInformation)
        Me.Controls.Add(Me.cmbScreens)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblAlternateScreenName)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonFunctionSelectScreen"
        Me.Size = New System.Drawing.Size(360, 281)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblAlternateScreenName As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents cmbScreens As System.Windows.Forms.ComboBox
    Friend WithEvents lblDescriptionInformation As System.Windows.Forms.Label
    Friend WithEvents cmdAddScreen As TorreTo.Shell.CommandButton

End Class
