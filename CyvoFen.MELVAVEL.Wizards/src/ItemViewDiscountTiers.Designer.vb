<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemViewDiscountTiers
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
        Me.lblHeaderText = New System.Windows.Forms.Label()
        Me.flpDiscountFlags = New System.Windows.Forms.FlowLayoutPanel()
        Me.ckDiscount1 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount2 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount3 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount4 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount5 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount11 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount6 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount7 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount8 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount9 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount10 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount12 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount13 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount14 = New System.Windows.Forms.CheckBox()
        Me.ckDiscount15 = New System.Windows.Forms.CheckBox()
        Me.cmdSwitchToDiscountLevels = New TorreTo.Shell.CommandButton()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.lblHelpText = New System.Windows.Forms.LinkLabel()
        Me.cmbDiscountTiers = New System.Windows.Forms.ComboBox()
        Me.flpDiscountFlags.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblHeaderText
        '
        Me.lblHeaderText.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeaderText.Location = New System.Drawing.Point(0, 0)
        Me.lblHeaderText.Name = "lblHeaderText"
        Me.lblHeaderText.Size = New System.Drawing.Size(439, 15)
        Me.lblHeaderText.TabIndex = 0
        Me.lblHeaderText.Text = "Review your default settings for this item"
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
        Me.flpDiscountFlags.Size = New System.Drawing.Size(433, 130)
        Me.flpDiscountFlags.TabIndex = 2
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
        'ckDiscount11
        '
        Me.ckDiscount11.Location = New System.Drawing.Point(215, 3)
        Me.ckDiscount11.Name = "ckDiscount11"
        Me.ckDiscount11.Size = New System.Drawing.Size(100, 20)
        Me.ckDiscount11.TabIndex = 5
        Me.ckDiscount11.Text = "Discount 11"
        Me.ckDiscount11.UseVisualStyleBackColor = True
        '
        'ckDiscount6
        '
        Me.ckDiscount6.Location = New System.Drawing.Point(109, 3)
        Me.ckDiscount6.Name = "ckDiscount6"
        Me.ckDiscount6.Size = New System.Drawing.Size(100, 20)
        Me.ckDiscount6.TabIndex = 6
        Me.ckDiscount6.Text = "Discount 6"
        Me.ckDiscount6.UseVisualStyleBackColor = True
        '
        'ckDiscount7
        '
        Me.ckDiscount7.Location = New System.Drawing.Point(109, 29)
        Me.ckDiscount7.Name = "ckDiscount7"
        Me.ckDiscount7.Size = New System.Drawing.Size(100, 20)
        Me.ckDiscount7.TabIndex = 7
        Me.ckDiscount7.Text = "Discount 7"
        Me.ckDiscount7.UseVisualStyleBackColor = True
        '
        'ckDiscount8
        '
        Me.ckDiscount8.Location = New System.Drawing.Point(109, 55)
        Me.ckDiscount8.Name = "ckDiscount8"
        Me.ckDiscount8.Size = New System.Drawing.Size(100, 20)
        Me.ckDiscount8.TabIndex = 8
        Me.ckDiscount8.Text = "Discount 8"
        Me.ckDiscount8.UseVisualStyleBackColor = True
        '
        'ckDiscount9
        '
        Me.ckDiscount9.Location = New System.Drawing.Point(109, 81)
        Me.ckDiscount9.Name = "ckDiscount9"
        Me.ckDiscount9.Size = New System.Drawing.Size(100, 20)
        Me.ckDiscount9.TabIndex = 9
        Me.ckDiscount9.Text = "Discount 9"
        Me.ckDiscount9.UseVisualStyleBackColor = True
        '
        'ckDiscount10
        '
        Me.ckDiscount10.Location = New System.Drawing.Point(109, 107)
        Me.ckDiscount10.Name = "ckDiscount10"
        Me.ckDiscount10.Size = New System.Drawing.Size(100, 20)
        Me.ckDiscount10.TabIndex = 10
        Me.ckDiscount10.Text = "Discount 10"
        Me.ckDiscount10.UseVisualStyleBackColor = True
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
        'cmdSwitchToDiscountLevels
        '
        Me.cmdSwitchToDiscountLevels.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSwitchToDiscountLevels.BackColor = System.Drawing.Color.White
        Me.cmdSwitchToDiscountLevels.ClickImage = Nothing
        Me.cmdSwitchToDiscountLevels.Description = "Click here to replace the tiered discounts used for this item.<br>This will over" & _
            "ride the discount settings for this item in all discount tiers."
        Me.cmdSwitchToDiscountLevels.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdSwitchToDiscountLevels.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdSwitchToDiscountLevels.Image = Nothing
        Me.cmdSwitchToDiscountLevels.Location = New System.Drawing.Point(3, 255)
        Me.cmdSwitchToDiscountLevels.Name = "cmdSwitchToDiscountLevels"
        Me.cmdSwitchToDiscountLevels.Size = New System.Drawing.Size(433, 64)
        Me.cmdSwitchToDiscountLevels.StretchToFit = True
        Me.cmdSwitchToDiscountLevels.TabIndex = 4
        Me.cmdSwitchToDiscountLevels.Text = "Manually override discounts for this item"
        '
        'lblNote
        '
        Me.lblNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNote.ForeColor = System.Drawing.Color.Red
        Me.lblNote.Location = New System.Drawing.Point(3, 192)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(433, 50)
        Me.lblNote.TabIndex = 3
        Me.lblNote.Text = "* There are no discount to review."
        Me.lblNote.Visible = False
        '
        'lblHelpText
        '
        Me.lblHelpText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblHelpText.Location = New System.Drawing.Point(0, 322)
        Me.lblHelpText.Name = "lblHelpText"
        Me.lblHelpText.Size = New System.Drawing.Size(439, 15)
        Me.lblHelpText.TabIndex = 5
        Me.lblHelpText.TabStop = True
        Me.lblHelpText.Text = "What should I do?"
        Me.lblHelpText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbDiscountTiers
        '
        Me.cmbDiscountTiers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDiscountTiers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDiscountTiers.FormattingEnabled = True
        Me.cmbDiscountTiers.Location = New System.Drawing.Point(3, 18)
        Me.cmbDiscountTiers.Name = "cmbDiscountTiers"
        Me.cmbDiscountTiers.Size = New System.Drawing.Size(433, 23)
        Me.cmbDiscountTiers.TabIndex = 1
        '
        'ItemViewDiscountTiers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmbDiscountTiers)
        Me.Controls.Add(Me.lblHelpText)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.cmdSwitchToDiscountLevels)
        Me.Controls.Add(Me.flpDiscountFlags)
        Me.Controls.Add(Me.lblHeaderText)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemViewDiscountTiers"
        Me.Size = New System.Drawing.Size(439, 337)
        Me.flpDiscountFlags.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblHeaderText As System.Windows.Forms.Label
    Friend WithEvents flpDiscountFlags As System.Windows.Forms.FlowLayoutPanel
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
    Friend WithEvents cmdSwitchToDiscountLevels As TorreTo.Shell.CommandButton
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents lblHelpText As System.Windows.Forms.LinkLabel
    Friend WithEvents cmbDiscountTiers As System.Windows.Forms.ComboBox

End Class
