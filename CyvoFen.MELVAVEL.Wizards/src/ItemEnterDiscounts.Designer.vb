<System.ComponentModel.ToolboxItem(false)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemEnterDiscounts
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
        Me.cmdSwitchToDiscountTiers = New TorreTo.Shell.CommandButton()
        Me.lblHeaderText = New System.Windows.Forms.Label()
        Me.flpDiscountFlags = New System.Windows.Forms.FlowLayoutPanel()
        Me.ckDiscount1 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount2 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount3 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount4 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount5 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount6 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount7 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount8 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount9 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount10 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount11 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount12 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount13 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount14 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount15 = New System.Windows.Forms.CheckBox()
        Me.lblInformation = New System.Windows.Forms.Label()
        Me.cmbDiscountTiers = New System.Windows.Forms.ComboBox()
        Me.flpDiscountFlags.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSwitchToDiscountTiers
        '
        Me.cmdSwitchToDiscountTiers.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSwitchToDiscountTiers.BackColor = System.Drawing.Color.White
        Me.cmdSwitchToDiscountTiers.ClickImage = Nothing
        Me.cmdSwitchToDiscountTiers.Description = "Click here to use discount tiers for this item."
        Me.cmdSwitchToDiscountTiers.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdSwitchToDiscountTiers.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdSwitchToDiscountTiers.Image = Nothing
        Me.cmdSwitchToDiscountTiers.Location = New System.Drawing.Point(3, 243)
        Me.cmdSwitchToDiscountTiers.Name = "cmdSwitchToDiscountTiers"
        Me.cmdSwitchToDiscountTiers.Size = New System.Drawing.Size(596, 64)
        Me.cmdSwitchToDiscountTiers.StretchToFit = True
        Me.cmdSwitchToDiscountTiers.TabIndex = 3
        Me.cmdSwitchToDiscountTiers.Text = "Switch to discount tiers"
        '
        'lblHeaderText
        '
        Me.lblHeaderText.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeaderText.Location = New System.Drawing.Point(0, 0)
        Me.lblHeaderText.Name = "lblHeaderText"
        Me.lblHeaderText.Size = New System.Drawing.Size(602, 15)
        Me.lblHeaderText.TabIndex = 0
        Me.lblHeaderText.Text = "Turn on or off the discounts"
        Me.lblHeaderText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'flpDiscountFlags
        '
        Me.flpDiscountFlags.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flpDiscountFlags.AutoScroll = True
        Me.flpDiscountFlags.Controls.Add(Me.ckDiscount1)
        Me.flpDiscountFlags.Controls.Add(Me.ckDiscount2)
        Me.flpDiscountFlags.Controls.Add(Me.ckDiscount3)
        Me.flpDiscountFlags.Controls.Add(Me.ckDiscount4)
        Me.flpDiscountFlags.Controls.Add(Me.ckDiscount5)
        Me.flpDiscountFlags.Controls.Add(Me.ckDiscount6)
        Me.flpDiscountFlags.Controls.Add(Me.ckDiscount7)
        Me.flpDiscountFlags.Controls.Add(Me.ckDiscount8)
        Me.flpDiscountFlags.Controls.Add(Me.ckDiscount9)
        Me.flpDiscountFlags.Controls.Add(Me.ckDiscount10)
        Me.flpDiscountFlags.Controls.Add(Me.ckDiscount11)
        Me.flpDiscountFlags.Controls.Add(Me.ckDiscount12)
        Me.flpDiscountFlags.Controls.Add(Me.ckDiscount13)
        Me.flpDiscountFlags.Controls.Add(Me.ckDiscount14)
        Me.flpDiscountFlags.Controls.Add(Me.ckDiscount15)
        Me.flpDiscountFlags.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpDiscountFlags.Location = New System.Drawing.Point(3, 59)
        Me.flpDiscountFlags.Name = "flpDiscountFlags"
        Me.flpDiscountFlags.Size = New System.Drawing.Size(596, 130)
        Me.flpDiscountFlags.TabIndex = 1
        '
        'ckDiscount1
        '
        Me.ckDiscount1.Location = New System.Drawing.Point(3, 3)
        Me.ckDiscount1.Name = "ckDiscount1"
        Me.ckDiscount1.Size = New System.Drawing.Size(100, 20)
        Me.ckDiscount1.TabIndex = 0
        Me.ckDiscount1.Text = "Discount 1"
        Me.ckDiscount1.UseVisualStyleBackColor = True
        '
        'ckDiscount2
        '
        Me.ckDiscount2.Location = New System.Drawing.Point(3, 29)
        Me.ckDiscount2.Name = "ckDiscount2"
        Me.ckDiscount2.Size = New System.Drawing.Size(100, 20)
        Me.ckDiscount2.TabIndex = 1
        Me.ckDiscount2.Text = "Discount 2"
        Me.ckDiscount2.UseVisualStyleBackColor = True
        '
        'ckDiscount3
        '
        Me.ckDiscount3.Location = New System.Drawing.Point(3, 55)
        Me.ckDiscount3.Name = "ckDiscount3"
        Me.ckDiscount3.Size = New System.Drawing.Size(100, 20)
        Me.ckDiscount3.TabIndex = 2
        Me.ckDiscount3.Text = "Discount 3"
        Me.ckDiscount3.UseVisualStyleBackColor = True
        '
        'ckDiscount4
        '
        Me.ckDiscount4.Location = New System.Drawing.Point(3, 81)
        Me.ckDiscount4.Name = "ckDiscount4"
        Me.ckDiscount4.Size = New System.Drawing.Size(100, 20)
        Me.ckDiscount4.TabIndex = 3
        Me.ckDiscount4.Text = "Discount 4"
        Me.ckDiscount4.UseVisualStyleBackColor = True
        '
        'ckDiscount5
        '
        Me.ckDiscount5.Location = New System.Drawing.Point(3, 107)
        Me.ckDiscount5.Name = "ckDiscount5"
        Me.ckDiscount5.Size = New System.Drawing.Size(100, 20)
        Me.ckDiscount5.TabIndex = 4
        Me.ckDiscount5.Text = "Discount 5"
        Me.ckDiscount5.UseVisualStyleBackColor = True
        '
        'ckDiscount6
        '
        Me.ckDiscount6.Location = New System.Drawing.Point(109, 3)
        Me.ckDiscount6.Name = "ckDiscount6"
        Me.ckDiscount6.Size = New System.Drawing.Size(100, 20)
        Me.ckDiscount6.TabIndex = 5
        Me.ckDiscount6.Text = "Discount 6"
        Me.ckDiscount6.UseVisualStyleBackColor = True
        '
        'ckDiscount7
        '
        Me.ckDiscount7.Location = New System.Drawing.Point(109, 29)
        Me.ckDiscount7.Name = "ckDiscount7"
        Me.ckDiscount7.Size = New System.Drawing.Size(100, 20)
        Me.ckDiscount7.TabIndex = 6
        Me.ckDiscount7.Text = "Discount 7"
        Me.ckDiscount7.UseVisualStyleBackColor = True
        '
        'ckDiscount8
        '
        Me.ckDiscount8.Location = New System.Drawing.Point(109, 55)
        Me.ckDiscount8.Name = "ckDiscount8"
        Me.ckDiscount8.Size = New System.Drawing.Size(100, 20)
        Me.ckDiscount8.TabIndex = 7
        Me.ckDiscount8.Text = "Discount 8"
        Me.ckDiscount8.UseVisualStyleBackColor = True
        '
        'ckDiscount9
        '
        Me.ckDiscount9.Location = New System.Drawing.Point(109, 81)
        Me.ckDiscount9.Name = "ckDiscount9"
        Me.ckDiscount9.Size = New System.Drawing.Size(100, 20)
        Me.ckDiscount9.TabIndex = 8
        Me.ckDiscount9.Text = "Discount 9"
        Me.ckDiscount9.UseVisualStyleBackColor = True
        '
        'ckDiscount10
        '
        Me.ckDiscount10.Location = New System.Drawing.Point(109, 107)
        Me.ckDiscount10.Name = "ckDiscount10"
        Me.ckDiscount10.Size = New System.Drawing.Size(100, 20)
        Me.ckDiscount10.TabIndex = 9
        Me.ckDiscount10.Text = "Discount 10"
        Me.ckDiscount10.UseVisualStyleBackColor = True
        '
        'ckDiscount11
        '
        Me.ckDiscount11.Location = New System.Drawing.Point(215, 3)
        Me.ckDiscount11.Name = "ckDiscount11"
        Me.ckDiscount11.Size = New System.Drawing.Size(100, 20)
        Me.ckDiscount11.TabIndex = 10
        Me.ckDiscount11.Text = "Discount 11"
        Me.ckDiscount11.UseVisualStyleBackColor = True
        '
        'ckDiscount12
        '
        Me.ckDiscount12.Location = New System.Drawing.Point(215, 29)
        Me.ckDiscount12.Name = "ckDiscount12"
        Me.ckDiscount12.Size = New System.Drawing.Size(100, 20)
        Me.ckDiscount12.TabIndex = 11
        Me.ckDiscount12.Text = "Discount 12"
        Me.ckDiscount12.UseVisualStyleBackColor = True
        '
        'ckDiscount13
        '
        Me.ckDiscount13.Location = New System.Drawing.Point(215, 55)
        Me.ckDiscount13.Name = "ckDiscount13"
        Me.ckDiscount13.Size = New System.Drawing.Size(100, 20)
        Me.ckDiscount13.TabIndex = 12
        Me.ckDiscount13.Text = "Discount 13"
        Me.ckDiscount13.UseVisualStyleBackColor = True
        '
        'ckDiscount14
        '
        Me.ckDiscount14.Location = New System.Drawing.Point(215, 81)
        Me.ckDiscount14.Name = "ckDiscount14"
        Me.ckDiscount14.Size = New System.Drawing.Size(100, 20)
        Me.ckDiscount14.TabIndex = 13
        Me.ckDiscount14.Text = "Discount 14"
        Me.ckDiscount14.UseVisualStyleBackColor = True
        '
        'ckDiscount15
        '
        Me.ckDiscount15.Location = New System.Drawing.Point(215, 107)
        Me.ckDiscount15.Name = "ckDiscount15"
        Me.ckDiscount15.Size = New System.Drawing.Size(100, 20)
        Me.ckDiscount15.TabIndex = 14
        Me.ckDiscount15.Text = "Discount 15"
        Me.ckDiscount15.UseVisualStyleBackColor = True
        '
        'lblInformation
        '
        Me.lblInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInformation.Location = New System.Drawing.Point(0, 192)
        Me.lblInformation.Name = "lblInformation"
        Me.lblInformation.Size = New System.Drawing.Size(596, 49)
        Me.lblInformation.TabIndex = 2
        Me.lblInformation.Text = "These settings will override each sites selected discount tier setup."
        '
        'cmbDiscountTiers
        '
        Me.cmbDiscountTiers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDiscountTiers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDiscountTiers.FormattingEnabled = True
        Me.cmbDiscountTiers.Location = New System.Drawing.Point(3, 18)
        Me.cmbDiscountTiers.Name = "cmbDiscountTiers"
        Me.cmbDiscountTiers.Size = New System.Drawing.Size(596, 23)
        Me.cmbDiscountTiers.TabIndex = 4
        '
        'ItemEnterDiscounts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmbDiscountTiers)
        Me.Controls.Add(Me.lblInformation)
        Me.Controls.Add(Me.flpDiscountFlags)
        Me.Controls.Add(Me.lblHeaderText)
        Me.Controls.Add(Me.cmdSwitchToDiscountTiers)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemEnterDiscounts"
        Me.Size = New System.Drawing.Size(602, 310)
        Me.flpDiscountFlags.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdSwitchToDiscountTiers As TorreTo.Shell.CommandButton
    Friend WithEvents lblHeaderText As System.Windows.Forms.Label
    Friend WithEvents flpDiscountFlags As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblInformation As System.Windows.Forms.Label
    Friend WithEvents ckDiscount1 As System.Windows.Forms.CheckBox
    Friend WithEvents ckDiscount2 As System.Windows.Forms.CheckBox
    Friend WithEvents ckDiscount3 As System.Windows.Forms.CheckBox
    Friend WithEvents ckDiscount4 As System.Windows.Forms.CheckBox
    Friend WithEvents ckDiscount5 As System.Windows.Forms.CheckBox
    Friend WithEvents ckDiscount6 As System.Windows.Forms.CheckBox
    Friend WithEvents ckDiscount7 As System.Windows.Forms.CheckBox
    Friend WithEvents ckDiscount8 As System.Windows.Forms.CheckBox
    Friend WithEvents ckDiscount9 As System.Windows.Forms.CheckBox
    Friend WithEvents ckDiscount10 As System.Windows.Forms.CheckBox
    Friend WithEvents ckDiscount11 As System.Windows.Forms.CheckBox
    Friend WithEvents ckDiscount12 As System.Windows.Forms.CheckBox
    Friend WithEvents ckDiscount13 As System.Windows.Forms.CheckBox
    Friend WithEvents ckDiscount14 As System.Windows.Forms.CheckBox
    Friend WithEvents ckDiscount15 As System.Windows.Forms.CheckBox
    Friend WithEvents cmbDiscountTiers As System.Windows.Forms.ComboBox
End Class
