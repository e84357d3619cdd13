<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CouponSelectCreateAction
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
        Me.cmdCopyCoupon = New TorreTo.Shell.CommandButton
        Me.cmdCreateNewCoupon = New TorreTo.Shell.CommandButton
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'cmdCopyCoupon
        '
        Me.cmdCopyCoupon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopyCoupon.BackColor = System.Drawing.Color.White
        Me.cmdCopyCoupon.ClickImage = Nothing
        Me.cmdCopyCoupon.Description = "Select an existing comp and create a copy.<br>Make necessary changes save it."
        Me.cmdCopyCoupon.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCopyCoupon.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCopyCoupon.Image = Nothing
        Me.cmdCopyCoupon.Location = New System.Drawing.Point(3, 73)
        Me.cmdCopyCoupon.Name = "cmdCopyCoupon"
        Me.cmdCopyCoupon.Size = New System.Drawing.Size(624, 64)
        Me.cmdCopyCoupon.StretchToFit = True
        Me.cmdCopyCoupon.TabIndex = 1
        Me.cmdCopyCoupon.Text = "Copy from an existing comp and let me modify it"
        '
        'cmdCreateNewCoupon
        '
        Me.cmdCreateNewCoupon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCreateNewCoupon.BackColor = System.Drawing.Color.White
        Me.cmdCreateNewCoupon.ClickImage = Nothing
        Me.cmdCreateNewCoupon.Description = "Name and describe the comp. Set up all settings."
        Me.cmdCreateNewCoupon.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCreateNewCoupon.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCreateNewCoupon.Image = Nothing
        Me.cmdCreateNewCoupon.Location = New System.Drawing.Point(3, 3)
        Me.cmdCreateNewCoupon.Name = "cmdCreateNewCoupon"
        Me.cmdCreateNewCoupon.Size = New System.Drawing.Size(624, 64)
        Me.cmdCreateNewCoupon.StretchToFit = True
        Me.cmdCreateNewCoupon.TabIndex = 0
        Me.cmdCreateNewCoupon.Text = "Create a blank comp. I want to build it from scratch"
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 145)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(630, 15)
        Me.lnkHelp.TabIndex = 2
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "What should I do?"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CouponSelectCreateAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.cmdCopyCoupon)
        Me.Controls.Add(Me.cmdCreateNewCoupon)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CouponSelectCreateAction"
        Me.Size = New System.Drawing.Size(630, 160)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCopyCoupon As TorreTo.Shell.CommandButton
    Friend WithEvents cmdCreateNewCoupon As TorreTo.Shell.CommandButton
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel

End Class
