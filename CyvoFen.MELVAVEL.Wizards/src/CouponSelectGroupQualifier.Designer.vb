<System.ComponentModel.ToolboxItem(False)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CouponSelectGroupQualifier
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CouponSelectGroupQualifier))
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lnkHelp = New System.Windows.Forms.LinkLabel()
        Me.cmdNextGroup = New TorreTo.Shell.CommandButton()
        Me.cmdAddQualifierFromModifierGroup = New TorreTo.Shell.CommandButton()
        Me.cmdAddQualifierFromMinorCategory = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblDescription.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblDescription.Location = New System.Drawing.Point(3, 219)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(384, 80)
        Me.lblDescription.TabIndex = 3
        Me.lblDescription.Text = resources.GetString("lblDescription.Text")
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 316)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(390, 15)
        Me.lnkHelp.TabIndex = 4
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "What are coupon qualifier groups?"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdNextGroup
        '
        Me.cmdNextGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNextGroup.BackColor = System.Drawing.Color.White
        Me.cmdNextGroup.ClickImage = Nothing
        Me.cmdNextGroup.Description = "I'm done adding qualifiers to this group."
        Me.cmdNextGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdNextGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdNextGroup.Image = Nothing
        Me.cmdNextGroup.Location = New System.Drawing.Point(3, 143)
        Me.cmdNextGroup.Name = "cmdNextGroup"
        Me.cmdNextGroup.Size = New System.Drawing.Size(384, 64)
        Me.cmdNextGroup.StretchToFit = True
        Me.cmdNextGroup.TabIndex = 2
        Me.cmdNextGroup.Text = "Take me to the next group"
        '
        'cmdAddQualifierFromModifierGroup
        '
        Me.cmdAddQualifierFromModifierGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddQualifierFromModifierGroup.BackColor = System.Drawing.Color.White
        Me.cmdAddQualifierFromModifierGroup.ClickImage = Nothing
        Me.cmdAddQualifierFromModifierGroup.Description = "I want to add coupon qualifiers from a screen."
        Me.cmdAddQualifierFromModifierGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddQualifierFromModifierGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddQualifierFromModifierGroup.Image = Nothing
        Me.cmdAddQualifierFromModifierGroup.Location = New System.Drawing.Point(3, 73)
        Me.cmdAddQualifierFromModifierGroup.Name = "cmdAddQualifierFromModifierGroup"
        Me.cmdAddQualifierFromModifierGroup.Size = New System.Drawing.Size(384, 64)
        Me.cmdAddQualifierFromModifierGroup.StretchToFit = True
        Me.cmdAddQualifierFromModifierGroup.TabIndex = 1
        Me.cmdAddQualifierFromModifierGroup.Text = "Add buttons from a screen"
        '
        'cmdAddQualifierFromMinorCategory
        '
        Me.cmdAddQualifierFromMinorCategory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddQualifierFromMinorCategory.BackColor = System.Drawing.Color.White
        Me.cmdAddQualifierFromMinorCategory.ClickImage = Nothing
        Me.cmdAddQualifierFromMinorCategory.Description = "I want to add coupon qualifiers based on minor categories."
        Me.cmdAddQualifierFromMinorCategory.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddQualifierFromMinorCategory.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddQualifierFromMinorCategory.Image = Nothing
        Me.cmdAddQualifierFromMinorCategory.Location = New System.Drawing.Point(3, 3)
        Me.cmdAddQualifierFromMinorCategory.Name = "cmdAddQualifierFromMinorCategory"
        Me.cmdAddQualifierFromMinorCategory.Size = New System.Drawing.Size(384, 64)
        Me.cmdAddQualifierFromMinorCategory.StretchToFit = True
        Me.cmdAddQualifierFromMinorCategory.TabIndex = 0
        Me.cmdAddQualifierFromMinorCategory.Text = "Add a group of buttons based on minor category"
        '
        'CouponSelectGroupQualifier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.cmdNextGroup)
        Me.Controls.Add(Me.cmdAddQualifierFromModifierGroup)
        Me.Controls.Add(Me.cmdAddQualifierFromMinorCategory)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CouponSelectGroupQualifier"
        Me.Size = New System.Drawing.Size(390, 331)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdNextGroup As TorreTo.Shell.CommandButton
    Friend WithEvents cmdAddQualifierFromModifierGroup As TorreTo.Shell.CommandButton
    Friend WithEvents cmdAddQualifierFromMinorCategory As TorreTo.Shell.CommandButton

End Class
