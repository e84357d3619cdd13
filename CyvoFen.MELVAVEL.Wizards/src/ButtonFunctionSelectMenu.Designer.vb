<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonFunctionSelectMenu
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
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.lblAlternateMenuName = New System.Windows.Forms.Label
        Me.cmbMenus = New System.Windows.Forms.ComboBox
        Me.lblDescriptionInformation = New System.Windows.Forms.Label
        Me.cmdAddMenu = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 161)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(354, 50)
        Me.lblErrorMessage.TabIndex = 3
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'lblAlternateMenuName
        '
        Me.lblAlternateMenuName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAlternateMenuName.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlternateMenuName.Location = New System.Drawing.Point(0, 0)
        Me.lblAlternateMenuName.Name = "lblAlternateMenuName"
        Me.lblAlternateMenuName.Size = New System.Drawing.Size(360, 15)
        Me.lblAlternateMenuName.TabIndex = 0
        Me.lblAlternateMenuName.Text = "Select an alternate menu"
        Me.lblAlternateMenuName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbMenus
        '
        Me.cmbMenus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMenus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMenus.FormattingEnabled = True
        Me.cmbMenus.Location = New System.Drawing.Point(3, 18)
        Me.cmbMenus.Name = "cmbMenus"
        Me.cmbMenus.Size = New System.Drawing.Size(354, 23)
        Me.cmbMenus.TabIndex = 1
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
        'cmdAddMenu
        '
        Me.cmdAddMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAddMenu.BackColor = System.Drawing.Color.White
        Me.cmdAddMenu.ClickImage = Nothing
        Me.cmdAddMenu.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddMenu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddMenu.Image = Nothing
        Me.cmdAddMenu.Location = New System.Drawing.Point(3, 214)
        Me.cmdAddMenu.Name = "cmdAddMenu"
        Me.cmdAddMenu.Size = New System.Drawing.Size(354, 64)
        Me.cmdAddMenu.StretchToFit = True
        Me.cmdAddMenu.TabIndex = 4
        Me.cmdAddMenu.Text = "Add a menu"
        '
        'ButtonFunctionSelectMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdAddMenu)
        Me.Controls.Add(Me.lblDescriptionInformation)
        Me.Controls.Add(Me.cmbMenus)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblAlternateMenuName)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonFunctionSelectMenu"
        Me.Size = New System.Drawing.Size(360, 281)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblAlternateMenuName As System.Windows.Forms.Label
    Friend WithEvents cmbMenus As System.Windows.Forms.ComboBox
    Friend WithEvents lblDescriptionInformation As System.Windows.Forms.Label
    Friend WithEvents cmdAddMenu As TorreTo.Shell.CommandButton

End Class
