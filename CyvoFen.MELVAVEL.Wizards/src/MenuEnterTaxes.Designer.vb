<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuEnterTaxes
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

    'Required by the form designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the form designer
    'It can be modified using the form designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblHelpText = New System.Windows.Forms.LinkLabel
        Me.cmdSwitchToTaxTiers = New TorreTo.Shell.CommandButton
        Me.flpTaxFlags = New System.Windows.Forms.FlowLayoutPanel
        Me.ckTax1 = New System.Windows.Forms.CheckBox
        Me.ckTax2 = New System.Windows.Forms.CheckBox
        Me.ckTax3 = New System.Windows.Forms.CheckBox
        Me.ckTax4 = New System.Windows.Forms.CheckBox
        Me.lblInformation = New System.Windows.Forms.Label
        Me.flpTaxFlags.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblHelpText
        '
        Me.lblHelpText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblHelpText.Location = New System.Drawing.Point(0, 235)
        Me.lblHelpText.Name = "lblHelpText"
        Me.lblHelpText.Size = New System.Drawing.Size(390, 15)
        Me.lblHelpText.TabIndex = 3
        Me.lblHelpText.TabStop = True
        Me.lblHelpText.Text = "What should I do?"
        Me.lblHelpText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdSwitchToTaxTiers
        '
        Me.cmdSwitchToTaxTiers.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSwitchToTaxTiers.BackColor = System.Drawing.Color.White
        Me.cmdSwitchToTaxTiers.ClickImage = Nothing
        Me.cmdSwitchToTaxTiers.Description = "The tax tier the site subscribes to will determine the tax rates used on this men" & _
            "u."
        Me.cmdSwitchToTaxTiers.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdSwitchToTaxTiers.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdSwitchToTaxTiers.Image = Nothing
        Me.cmdSwitchToTaxTiers.Location = New System.Drawing.Point(3, 168)
        Me.cmdSwitchToTaxTiers.Name = "cmdSwitchToTaxTiers"
        Me.cmdSwitchToTaxTiers.Size = New System.Drawing.Size(384, 64)
        Me.cmdSwitchToTaxTiers.StretchToFit = True
        Me.cmdSwitchToTaxTiers.TabIndex = 2
        Me.cmdSwitchToTaxTiers.Text = "Switch to tax tiers"
        '
        'flpTaxFlags
        '
        Me.flpTaxFlags.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flpTaxFlags.AutoScroll = True
        Me.flpTaxFlags.Controls.Add(Me.ckTax1)
        Me.flpTaxFlags.Controls.Add(Me.ckTax2)
        Me.flpTaxFlags.Controls.Add(Me.ckTax3)
        Me.flpTaxFlags.Controls.Add(Me.ckTax4)
        Me.flpTaxFlags.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpTaxFlags.Location = New System.Drawing.Point(3, 3)
        Me.flpTaxFlags.Name = "flpTaxFlags"
        Me.flpTaxFlags.Size = New System.Drawing.Size(384, 104)
        Me.flpTaxFlags.TabIndex = 0
        '
        'ckTax1
        '
        Me.ckTax1.Location = New System.Drawing.Point(3, 3)
        Me.ckTax1.Name = "ckTax1"
        Me.ckTax1.Size = New System.Drawing.Size(100, 20)
        Me.ckTax1.TabIndex = 0
        Me.ckTax1.Text = "Tax 1"
        Me.ckTax1.UseVisualStyleBackColor = True
        '
        'ckTax2
        '
        Me.ckTax2.Location = New System.Drawing.Point(3, 29)
        Me.ckTax2.Name = "ckTax2"
        Me.ckTax2.Size = New System.Drawing.Size(100, 20)
        Me.ckTax2.TabIndex = 1
        Me.ckTax2.Text = "Tax 2"
        Me.ckTax2.UseVisualStyleBackColor = True
        '
        'ckTax3
        '
        Me.ckTax3.Location = New System.Drawing.Point(3, 55)
        Me.ckTax3.Name = "ckTax3"
        Me.ckTax3.Size = New System.Drawing.Size(100, 20)
        Me.ckTax3.TabIndex = 2
        Me.ckTax3.Text = "Tax 3"
        Me.ckTax3.UseVisualStyleBackColor = True
        '
        'ckTax4
        '
        Me.ckTax4.Location = New System.Drawing.Point(3, 81)
        Me.ckTax4.Name = "ckTax4"
        Me.ckTax4.Size = New System.Drawing.Size(100, 20)
        Me.ckTax4.TabIndex = 3
        Me.ckTax4.Text = "Tax 4"
        Me.ckTax4.UseVisualStyleBackColor = True
        '
        'lblInformation
        '
        Me.lblInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInformation.Location = New System.Drawing.Point(3, 110)
        Me.lblInformation.Name = "lblInformation"
        Me.lblInformation.Size = New System.Drawing.Size(384, 50)
        Me.lblInformation.TabIndex = 1
        Me.lblInformation.Text = "*Warning:  This will globally override all tax tiers. These tax types will be use" & _
            "d on this menu for all stores."
        '
        'MenuEnterTaxes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblInformation)
        Me.Controls.Add(Me.flpTaxFlags)
        Me.Controls.Add(Me.lblHelpText)
        Me.Controls.Add(Me.cmdSwitchToTaxTiers)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MenuEnterTaxes"
        Me.Size = New System.Drawing.Size(390, 250)
        Me.flpTaxFlags.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblHelpText As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdSwitchToTaxTiers As TorreTo.Shell.CommandButton
    Friend WithEvents flpTaxFlags As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ckTax1 As System.Windows.Forms.CheckBox
    Friend WithEvents ckTax2 As System.Windows.Forms.CheckBox
    Friend WithEvents ckTax3 As System.Windows.Forms.CheckBox
    Friend WithEvents ckTax4 As System.Windows.Forms.CheckBox
    Friend WithEvents lblInformation As System.Windows.Forms.Label

End Class
