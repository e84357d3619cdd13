<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class CouponSelectCouponType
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
        Me.cmdBOGOCoupon = New TorreTo.Shell.CommandButton
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.cmdPrevailingCoupon = New TorreTo.Shell.CommandButton
        Me.cmdPriceReductionCoupon = New TorreTo.Shell.CommandButton
        Me.cmdOpenDollarCoupon = New TorreTo.Shell.CommandButton
        Me.cmdComp = New TorreTo.Shell.CommandButton
        Me.cmdDiscounts = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdBOGOCoupon
        '
        Me.cmdBOGOCoupon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBOGOCoupon.BackColor = System.Drawing.Color.White
        Me.cmdBOGOCoupon.ClickImage = Nothing
        Me.cmdBOGOCoupon.Description = "Comp one item when a second item is purchased. "
        Me.cmdBOGOCoupon.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdBOGOCoupon.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdBOGOCoupon.Image = Nothing
        Me.cmdBOGOCoupon.Location = New System.Drawing.Point(3, 3)
        Me.cmdBOGOCoupon.Name = "cmdBOGOCoupon"
        Me.cmdBOGOCoupon.Size = New System.Drawing.Size(361, 64)
        Me.cmdBOGOCoupon.TabIndex = 0
        Me.cmdBOGOCoupon.Text = "BOGO coupon"
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 352)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(733, 15)
        Me.lnkHelp.TabIndex = 6
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "What are coupon types?"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdPrevailingCoupon
        '
        Me.cmdPrevailingCoupon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrevailingCoupon.BackColor = System.Drawing.Color.White
        Me.cmdPrevailingCoupon.ClickImage = Nothing
        Me.cmdPrevailingCoupon.Description = "This coupon will reduce the price of a specific combination of items."
        Me.cmdPrevailingCoupon.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdPrevailingCoupon.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdPrevailingCoupon.Image = Nothing
        Me.cmdPrevailingCoupon.Location = New System.Drawing.Point(3, 73)
        Me.cmdPrevailingCoupon.Name = "cmdPrevailingCoupon"
        Me.cmdPrevailingCoupon.Size = New System.Drawing.Size(727, 64)
        Me.cmdPrevailingCoupon.StretchToFit = True
        Me.cmdPrevailingCoupon.TabIndex = 2
        Me.cmdPrevailingCoupon.Text = "Prevailing coupon (combo)"
        '
        'cmdPriceReductionCoupon
        '
        Me.cmdPriceReductionCoupon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPriceReductionCoupon.BackColor = System.Drawing.Color.White
        Me.cmdPriceReductionCoupon.ClickImage = Nothing
        Me.cmdPriceReductionCoupon.Description = "This coupon will reduce the price of a sales item."
        Me.cmdPriceReductionCoupon.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdPriceReductionCoupon.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdPriceReductionCoupon.Image = Nothing
        Me.cmdPriceReductionCoupon.Location = New System.Drawing.Point(3, 143)
        Me.cmdPriceReductionCoupon.Name = "cmdPriceReductionCoupon"
        Me.cmdPriceReductionCoupon.Size = New System.Drawing.Size(727, 64)
        Me.cmdPriceReductionCoupon.StretchToFit = True
        Me.cmdPriceReductionCoupon.TabIndex = 3
        Me.cmdPriceReductionCoupon.Text = "Price reduction coupon"
        '
        'cmdOpenDollarCoupon
        '
        Me.cmdOpenDollarCoupon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOpenDollarCoupon.BackColor = System.Drawing.Color.White
        Me.cmdOpenDollarCoupon.ClickImage = Nothing
        Me.cmdOpenDollarCoupon.Description = "This coupon will reduce the price of an item by an open dollar amount at the poin" & _
            "t of sale."
        Me.cmdOpenDollarCoupon.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdOpenDollarCoupon.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdOpenDollarCoupon.Image = Nothing
        Me.cmdOpenDollarCoupon.Location = New System.Drawing.Point(3, 213)
        Me.cmdOpenDollarCoupon.Name = "cmdOpenDollarCoupon"
        Me.cmdOpenDollarCoupon.Size = New System.Drawing.Size(727, 64)
        Me.cmdOpenDollarCoupon.StretchToFit = True
        Me.cmdOpenDollarCoupon.TabIndex = 4
        Me.cmdOpenDollarCoupon.Text = "Open dollar coupon"
        '
        'cmdComp
        '
        Me.cmdComp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdComp.BackColor = System.Drawing.Color.White
        Me.cmdComp.ClickImage = Nothing
        Me.cmdComp.Description = "Comp one or more items on a check. <br>I can define buttons or minor categories a" & _
            "s qualifiers"
        Me.cmdComp.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdComp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdComp.Image = Nothing
        Me.cmdComp.Location = New System.Drawing.Point(370, 3)
        Me.cmdComp.Name = "cmdComp"
        Me.cmdComp.Size = New System.Drawing.Size(360, 64)
        Me.cmdComp.TabIndex = 1
        Me.cmdComp.Text = "Comp many coupon"
        '
        'cmdDiscounts
        '
        Me.cmdDiscounts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDiscounts.BackColor = System.Drawing.Color.White
        Me.cmdDiscounts.ClickImage = Nothing
        Me.cmdDiscounts.Description = "I don't want to choose a coupon type, show me the discount types"
        Me.cmdDiscounts.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdDiscounts.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdDiscounts.Image = Nothing
        Me.cmdDiscounts.Location = New System.Drawing.Point(3, 283)
        Me.cmdDiscounts.Name = "cmdDiscounts"
        Me.cmdDiscounts.Size = New System.Drawing.Size(727, 64)
        Me.cmdDiscounts.StretchToFit = True
        Me.cmdDiscounts.TabIndex = 5
        Me.cmdDiscounts.Text = "Discounts"
        '
        'CouponSelectCouponType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdDiscounts)
        Me.Controls.Add(Me.cmdComp)
        Me.Controls.Add(Me.cmdOpenDollarCoupon)
        Me.Controls.Add(Me.cmdPriceReductionCoupon)
        Me.Controls.Add(Me.cmdPrevailingCoupon)
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.cmdBOGOCoupon)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CouponSelectCouponType"
        Me.Size = New System.Drawing.Size(733, 367)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdBOGOCoupon As TorreTo.Shell.CommandButton
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdPrevailingCoupon As TorreTo.Shell.CommandButton
    Friend WithEvents cmdPriceReductionCoupon As TorreTo.Shell.CommandButton
    Friend WithEvents cmdOpenDollarCoupon As TorreTo.Shell.CommandButton
    Friend WithEvents cmdComp As TorreTo.Shell.CommandButton
    Friend WithEvents cmdDiscounts As TorreTo.Shell.CommandButton
End Class
