<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated(), _
 Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class CouponSelectScreenCouponModifyAction
    Inherits TorreTo.Shell.Wizard.WizardPage

    'WizardPage overrides Dispose to clean up the component list.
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

    'Required by the Wizard Page Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Wizard Page Designer
    'It can be modified using the Wizard Page Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdManageItem = New TorreTo.Shell.CommandButton
        Me.cmdManageBaseCoupon = New TorreTo.Shell.CommandButton
        Me.cmdManageScreenButton = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdManageItem
        '
        Me.cmdManageItem.BackColor = System.Drawing.Color.White
        Me.cmdManageItem.ClickImage = Nothing
        Me.cmdManageItem.Description = "Lots of settings to change, or you could just replace this text."
        Me.cmdManageItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageItem.Image = Nothing
        Me.cmdManageItem.Location = New System.Drawing.Point(0, 143)
        Me.cmdManageItem.Name = "cmdManageItem"
        Me.cmdManageItem.Size = New System.Drawing.Size(467, 64)
        Me.cmdManageItem.StretchToFit = True
        Me.cmdManageItem.TabIndex = 8
        Me.cmdManageItem.Text = "Manage the Item"
        '
        'cmdManageBaseCoupon
        '
        Me.cmdManageBaseCoupon.BackColor = System.Drawing.Color.White
        Me.cmdManageBaseCoupon.ClickImage = Nothing
        Me.cmdManageBaseCoupon.Description = "Lots of settings to change, or you could just replace this text."
        Me.cmdManageBaseCoupon.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageBaseCoupon.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageBaseCoupon.Image = Nothing
        Me.cmdManageBaseCoupon.Location = New System.Drawing.Point(0, 73)
        Me.cmdManageBaseCoupon.Name = "cmdManageBaseCoupon"
        Me.cmdManageBaseCoupon.Size = New System.Drawing.Size(467, 64)
        Me.cmdManageBaseCoupon.StretchToFit = True
        Me.cmdManageBaseCoupon.TabIndex = 7
        Me.cmdManageBaseCoupon.Text = "Manage the Base Coupon"
        '
        'cmdManageScreenButton
        '
        Me.cmdManageScreenButton.BackColor = System.Drawing.Color.White
        Me.cmdManageScreenButton.ClickImage = Nothing
        Me.cmdManageScreenButton.Description = "Lots of settings to change, or you could just replace this text."
        Me.cmdManageScreenButton.Enabled = False
        Me.cmdManageScreenButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageScreenButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageScreenButton.Image = Nothing
        Me.cmdManageScreenButton.Location = New System.Drawing.Point(0, 3)
        Me.cmdManageScreenButton.Name = "cmdManageScreenButton"
        Me.cmdManageScreenButton.Size = New System.Drawing.Size(467, 64)
        Me.cmdManageScreenButton.StretchToFit = True
        Me.cmdManageScreenButton.TabIndex = 6
        Me.cmdManageScreenButton.Text = "Manage the Screen Button Only"
        '
        'CouponSelectScreenCouponModifyAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdManageItem)
        Me.Controls.Add(Me.cmdManageBaseCoupon)
        Me.Controls.Add(Me.cmdManageScreenButton)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CouponSelectScreenCouponModifyAction"
        Me.Size = New System.Drawing.Size(467, 214)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdManageItem As TorreTo.Shell.CommandButton
    Friend WithEvents cmdManageBaseCoupon As TorreTo.Shell.CommandButton
    Friend WithEvents cmdManageScreenButton As TorreTo.Shell.CommandButton

End Class
