<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CouponSelectAction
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
        Me.cmdManageCoupon = New TorreTo.Shell.CommandButton
        Me.cmdAddCoupon = New TorreTo.Shell.CommandButton
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'cmdManageCoupon
        '
        Me.cmdManageCoupon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdManageCoupon.BackColor = System.Drawing.Color.White
        Me.cmdManageCoupon.ClickImage = Nothing
        Me.cmdManageCoupon.Description = "Change the settings of a comp"
        Me.cmdManageCoupon.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageCoupon.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageCoupon.Image = Nothing
        Me.cmdManageCoupon.Location = New System.Drawing.Point(3, 73)
        Me.cmdManageCoupon.Name = "cmdManageCoupon"
        Me.cmdManageCoupon.Size = New System.Drawing.Size(384, 64)
        Me.cmdManageCoupon.StretchToFit = True
        Me.cmdManageCoupon.TabIndex = 1
        Me.cmdManageCoupon.Text = "Manage a comp"
        '
        'cmdAddCoupon
        '
        Me.cmdAddCoupon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddCoupon.BackColor = System.Drawing.Color.White
        Me.cmdAddCoupon.ClickImage = Nothing
        Me.cmdAddCoupon.Description = "Create and set up a new comp"
        Me.cmdAddCoupon.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddCoupon.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddCoupon.Image = Nothing
        Me.cmdAddCoupon.Location = New System.Drawing.Point(3, 3)
        Me.cmdAddCoupon.Name = "cmdAddCoupon"
        Me.cmdAddCoupon.Size = New System.Drawing.Size(384, 64)
        Me.cmdAddCoupon.StretchToFit = True
        Me.cmdAddCoupon.TabIndex = 0
        Me.cmdAddCoupon.Text = "Add a comp"
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 145)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(390, 15)
        Me.lnkHelp.TabIndex = 2
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "What are comps?"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CouponSelectAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.cmdManageCoupon)
        Me.Controls.Add(Me.cmdAddCoupon)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CouponSelectAction"
        Me.Size = New System.Drawing.Size(390, 160)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdManageCoupon As TorreTo.Shell.CommandButton
    Friend WithEvents cmdAddCoupon As TorreTo.Shell.CommandButton
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel

End Class
