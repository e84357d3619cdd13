<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuEnterAdvancedProperties1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MenuEnterAdvancedProperties1))
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.lblAlternateMenu = New System.Windows.Forms.Label()
        Me.grpMenuToggleOptions = New System.Windows.Forms.GroupBox()
        Me.cmbAlternateMenu = New System.Windows.Forms.ComboBox()
        Me.cmbContinueMenu = New System.Windows.Forms.ComboBox()
        Me.lblContinueMenuInformation = New System.Windows.Forms.Label()
        Me.lblAlternateMenuInformation = New System.Windows.Forms.Label()
        Me.lblContinueMenu = New System.Windows.Forms.Label()
        Me.lnkHelp = New System.Windows.Forms.LinkLabel()
        Me.grpMenuToggleOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(6, 234)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(469, 50)
        Me.lblErrorMessage.TabIndex = 1
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'lblAlternateMenu
        '
        Me.lblAlternateMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAlternateMenu.Location = New System.Drawing.Point(3, 19)
        Me.lblAlternateMenu.Name = "lblAlternateMenu"
        Me.lblAlternateMenu.Size = New System.Drawing.Size(463, 15)
        Me.lblAlternateMenu.TabIndex = 0
        Me.lblAlternateMenu.Text = "Select an alternate menu"
        '
        'grpMenuToggleOptions
        '
        Me.grpMenuToggleOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpMenuToggleOptions.Controls.Add(Me.cmbAlternateMenu)
        Me.grpMenuToggleOptions.Controls.Add(Me.cmbContinueMenu)
        Me.grpMenuToggleOptions.Controls.Add(Me.lblContinueMenuInformation)
        Me.grpMenuToggleOptions.Controls.Add(Me.lblAlternateMenuInformation)
        Me.grpMenuToggleOptions.Controls.Add(Me.lblContinueMenu)
        Me.grpMenuToggleOptions.Controls.Add(Me.lblAlternateMenu)
        Me.grpMenuToggleOptions.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpMenuToggleOptions.Location = New System.Drawing.Point(3, 3)
        Me.grpMenuToggleOptions.Name = "grpMenuToggleOptions"
        Me.grpMenuToggleOptions.Size = New System.Drawing.Size(472, 228)
        Me.grpMenuToggleOptions.TabIndex = 0
        Me.grpMenuToggleOptions.TabStop = False
        Me.grpMenuToggleOptions.Text = "Menu toggle options"
        '
        'cmbAlternateMenu
        '
        Me.cmbAlternateMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAlternateMenu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAlternateMenu.FormattingEnabled = True
        Me.cmbAlternateMenu.Location = New System.Drawing.Point(6, 37)
        Me.cmbAlternateMenu.Name = "cmbAlternateMenu"
        Me.cmbAlternateMenu.Size = New System.Drawing.Size(460, 23)
        Me.cmbAlternateMenu.TabIndex = 1
        '
        'cmbContinueMenu
        '
        Me.cmbContinueMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbContinueMenu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbContinueMenu.FormattingEnabled = True
        Me.cmbContinueMenu.Location = New System.Drawing.Point(6, 139)
        Me.cmbContinueMenu.Name = "cmbContinueMenu"
        Me.cmbContinueMenu.Size = New System.Drawing.Size(460, 23)
        Me.cmbContinueMenu.TabIndex = 4
        '
        'lblContinueMenuInformation
        '
        Me.lblContinueMenuInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblContinueMenuInformation.Location = New System.Drawing.Point(6, 175)
        Me.lblContinueMenuInformation.Name = "lblContinueMenuInformation"
        Me.lblContinueMenuInformation.Size = New System.Drawing.Size(460, 50)
        Me.lblContinueMenuInformation.TabIndex = 5
        Me.lblContinueMenuInformation.Text = resources.GetString("lblContinueMenuInformation.Text")
        '
        'lblAlternateMenuInformation
        '
        Me.lblAlternateMenuInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAlternateMenuInformation.Location = New System.Drawing.Point(6, 64)
        Me.lblAlternateMenuInformation.Name = "lblAlternateMenuInformation"
        Me.lblAlternateMenuInformation.Size = New System.Drawing.Size(460, 50)
        Me.lblAlternateMenuInformation.TabIndex = 2
        Me.lblAlternateMenuInformation.Text = "A button can take a user to an alternate menu of your choice. This feature is use" & _
            "d to change the tax or price rules used on a guest check."
        '
        'lblContinueMenu
        '
        Me.lblContinueMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblContinueMenu.Location = New System.Drawing.Point(3, 121)
        Me.lblContinueMenu.Name = "lblContinueMenu"
        Me.lblContinueMenu.Size = New System.Drawing.Size(463, 15)
        Me.lblContinueMenu.TabIndex = 3
        Me.lblContinueMenu.Text = "Select a menu that will continue from this menu"
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 291)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(475, 15)
        Me.lnkHelp.TabIndex = 2
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "More Information"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuEnterAdvancedProperties1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.grpMenuToggleOptions)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MenuEnterAdvancedProperties1"
        Me.Size = New System.Drawing.Size(475, 306)
        Me.grpMenuToggleOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents lblAlternateMenu As System.Windows.Forms.Label
    Friend WithEvents grpMenuToggleOptions As System.Windows.Forms.GroupBox
    Friend WithEvents lblContinueMenu As System.Windows.Forms.Label
    Friend WithEvents lblContinueMenuInformation As System.Windows.Forms.Label
    Friend WithEvents lblAlternateMenuInformation As System.Windows.Forms.Label
    Friend WithEvents cmbAlternateMenu As System.Windows.Forms.ComboBox
    Friend WithEvents cmbContinueMenu As System.Windows.Forms.ComboBox
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
End Class
