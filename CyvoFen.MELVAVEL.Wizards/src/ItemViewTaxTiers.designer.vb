<System.ComponentModel.ToolboxItem(False)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemViewTaxTiers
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
        Me.lblHeaderText = New System.Windows.Forms.Label()
        Me.cmdSwitchToTaxLevels = New TorreTo.Shell.CommandButton()
        Me.flpTaxFlags = New System.Windows.Forms.FlowLayoutPanel()
        Me.ckTax1 = New System.Windows.Forms.CheckBox()
        Me.ckTax2 = New System.Windows.Forms.CheckBox()
        Me.ckTax3 = New System.Windows.Forms.CheckBox()
        Me.ckTax4 = New System.Windows.Forms.CheckBox()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.lblHelpText = New System.Windows.Forms.LinkLabel()
        Me.cmbTaxTiers = New System.Windows.Forms.ComboBox()
        Me.flpTaxFlags.SuspendLayout()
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
        'cmdSwitchToTaxLevels
        '
        Me.cmdSwitchToTaxLevels.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSwitchToTaxLevels.BackColor = System.Drawing.Color.White
        Me.cmdSwitchToTaxLevels.ClickImage = Nothing
        Me.cmdSwitchToTaxLevels.Description = "Click here to replace the tiered taxes used for this item.<br>This will override" & _
            " the tax settings for this item in all tax tiers. "
        Me.cmdSwitchToTaxLevels.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdSwitchToTaxLevels.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdSwitchToTaxLevels.Image = Nothing
        Me.cmdSwitchToTaxLevels.Location = New System.Drawing.Point(3, 255)
        Me.cmdSwitchToTaxLevels.Name = "cmdSwitchToTaxLevels"
        Me.cmdSwitchToTaxLevels.Size = New System.Drawing.Size(433, 64)
        Me.cmdSwitchToTaxLevels.StretchToFit = True
        Me.cmdSwitchToTaxLevels.TabIndex = 4
        Me.cmdSwitchToTaxLevels.Text = "Manually override taxes for this item"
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
        Me.flpTaxFlags.Location = New System.Drawing.Point(3, 59)
        Me.flpTaxFlags.Name = "flpTaxFlags"
        Me.flpTaxFlags.Size = New System.Drawing.Size(433, 110)
        Me.flpTaxFlags.TabIndex = 2
        '
        'ckTax1
        '
        Me.ckTax1.Location = New System.Drawing.Point(3, 3)
        Me.ckTax1.Name = "ckTax1"
        Me.ckTax1.Size = New System.Drawing.Size(394, 20)
        Me.ckTax1.TabIndex = 0
        Me.ckTax1.Text = "Tax 1"
        Me.ckTax1.UseVisualStyleBackColor = True
        '
        'ckTax2
        '
        Me.ckTax2.Location = New System.Drawing.Point(3, 29)
        Me.ckTax2.Name = "ckTax2"
        Me.ckTax2.Size = New System.Drawing.Size(394, 20)
        Me.ckTax2.TabIndex = 1
        Me.ckTax2.Text = "Tax 2"
        Me.ckTax2.UseVisualStyleBackColor = True
        '
        'ckTax3
        '
        Me.ckTax3.Location = New System.Drawing.Point(3, 55)
        Me.ckTax3.Name = "ckTax3"
        Me.ckTax3.Size = New System.Drawing.Size(394, 20)
        Me.ckTax3.TabIndex = 2
        Me.ckTax3.Text = "Tax 3"
        Me.ckTax3.UseVisualStyleBackColor = True
        '
        'ckTax4
        '
        Me.ckTax4.Location = New System.Drawing.Point(3, 81)
        Me.ckTax4.Name = "ckTax4"
        Me.ckTax4.Size = New System.Drawing.Size(394, 20)
        Me.ckTax4.TabIndex = 3
        Me.ckTax4.Text = "Tax 4"
        Me.ckTax4.UseVisualStyleBackColor = True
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
        Me.lblNote.Text = "* There are no tax tiers for review."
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
        'cmbTaxTiers
        '
        Me.cmbTaxTiers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTaxTiers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaxTiers.FormattingEnabled = True
        Me.cmbTaxTiers.Location = New System.Drawing.Point(3, 18)
        Me.cmbTaxTiers.Name = "cmbTaxTiers"
        Me.cmbTaxTiers.Size = New System.Drawing.Size(433, 23)
        Me.cmbTaxTiers.TabIndex = 1
        '
        'ItemViewTaxTiers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmbTaxTiers)
        Me.Controls.Add(Me.lblHelpText)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.flpTaxFlags)
        Me.Controls.Add(Me.cmdSwitchToTaxLevels)
        Me.Controls.Add(Me.lblHeaderText)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemViewTaxTiers"
        Me.Size = New System.Drawing.Size(439, 337)
        Me.flpTaxFlags.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblHeaderText As System.Windows.Forms.Label
    Friend WithEvents cmdSwitchToTaxLevels As TorreTo.Shell.CommandButton
    Friend WithEvents flpTaxFlags As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ckTax1 As System.Windows.Forms.CheckBox
    Friend WithEvents ckTax2 As System.Windows.Forms.CheckBox
    Friend WithEvents ckTax3 As System.Windows.Forms.CheckBox
    Friend WithEvents ckTax4 As System.Windows.Forms.CheckBox
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents lblHelpText As System.Windows.Forms.LinkLabel
    Friend WithEvents cmbTaxTiers As System.Windows.Forms.ComboBox

End Class
