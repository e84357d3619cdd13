<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class CouponChooseCouponAllowance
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
        Me.optOneCouponPerCheck = New VistaRadioButton
        Me.optMultipleCouponsPerCheck = New VistaRadioButton
        Me.SuspendLayout()
        '
        'optOneCouponPerCheck
        '
        Me.optOneCouponPerCheck.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optOneCouponPerCheck.BackColor = System.Drawing.Color.White
        Me.optOneCouponPerCheck.Description = ""
        Me.optOneCouponPerCheck.Image = Nothing
        Me.optOneCouponPerCheck.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optOneCouponPerCheck.Location = New System.Drawing.Point(3, 89)
        Me.optOneCouponPerCheck.Name = "optOneCouponPerCheck"
        Me.optOneCouponPerCheck.Size = New System.Drawing.Size(409, 80)
        Me.optOneCouponPerCheck.TabIndex = 1
        Me.optOneCouponPerCheck.Text = "No, this coupon can only be used once on a check"
        '
        'optMultipleCouponsPerCheck
        '
        Me.optMultipleCouponsPerCheck.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optMultipleCouponsPerCheck.BackColor = System.Drawing.Color.White
        Me.optMultipleCouponsPerCheck.Description = ""
        Me.optMultipleCouponsPerCheck.Image = Nothing
        Me.optMultipleCouponsPerCheck.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optMultipleCouponsPerCheck.Location = New System.Drawing.Point(3, 3)
        Me.optMultipleCouponsPerCheck.Name = "optMultipleCouponsPerCheck"
        Me.optMultipleCouponsPerCheck.Size = New System.Drawing.Size(409, 80)
        Me.optMultipleCouponsPerCheck.TabIndex = 0
        Me.optMultipleCouponsPerCheck.Text = "Yes, this coupon can be used more than once on a check"
        '
        'CouponChooseCouponAllowance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.optOneCouponPerCheck)
        Me.Controls.Add(Me.optMultipleCouponsPerCheck)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CouponChooseCouponAllowance"
        Me.Size = New System.Drawing.Size(415, 185)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optOneCouponPerCheck As VistaRadioButton
    Friend WithEvents optMultipleCouponsPerCheck As VistaRadioButton

End Class
