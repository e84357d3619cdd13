<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CouponChooseMemoOption
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    'UserControl1 overrides dispose to clean up the component list.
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
        Me.optAddMemoToCoupon = New CyvoFen.MELVAVEL.Wizards.Deployment.VistaRadioButton
        Me.optDoNotAddMemoToCoupon = New CyvoFen.MELVAVEL.Wizards.Deployment.VistaRadioButton
        Me.SuspendLayout()
        '
        'optAddMemoToCoupon
        '
        Me.optAddMemoToCoupon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optAddMemoToCoupon.BackColor = System.Drawing.Color.White
        Me.optAddMemoToCoupon.Description = ""
        Me.optAddMemoToCoupon.Image = Nothing
        Me.optAddMemoToCoupon.ImageType = CyvoFen.MELVAVEL.Wizards.Deployment.VistaRadioButton.ImageTypes.CheckShield
        Me.optAddMemoToCoupon.Location = New System.Drawing.Point(3, 89)
        Me.optAddMemoToCoupon.Name = "optAddMemoToCoupon"
        Me.optAddMemoToCoupon.Size = New System.Drawing.Size(409, 80)
        Me.optAddMemoToCoupon.TabIndex = 1
        Me.optAddMemoToCoupon.Text = "Add memo to coupon / discount"
        '
        'optDoNotAddMemoToCoupon
        '
        Me.optDoNotAddMemoToCoupon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optDoNotAddMemoToCoupon.BackColor = System.Drawing.Color.White
        Me.optDoNotAddMemoToCoupon.Description = ""
        Me.optDoNotAddMemoToCoupon.Image = Nothing
        Me.optDoNotAddMemoToCoupon.ImageType = CyvoFen.MELVAVEL.Wizards.Deployment.VistaRadioButton.ImageTypes.CheckShield
        Me.optDoNotAddMemoToCoupon.Location = New System.Drawing.Point(3, 3)
        Me.optDoNotAddMemoToCoupon.Name = "optDoNotAddMemoToCoupon"
        Me.optDoNotAddMemoToCoupon.Size = New System.Drawing.Size(409, 80)
        Me.optDoNotAddMemoToCoupon.TabIndex = 0
        Me.optDoNotAddMemoToCoupon.Text = "Do not add memo to coupon / discount"
        '
        'CouponChooseMemoOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.optAddMemoToCoupon)
        Me.Controls.Add(Me.optDoNotAddMemoToCoupon)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CouponChooseMemoOption"
        Me.Size = New System.Drawing.Size(415, 185)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optAddMemoToCoupon As CyvoFen.MELVAVEL.Wizards.Deployment.VistaRadioButton
    Friend WithEvents optDoNotAddMemoToCoupon As CyvoFen.MELVAVEL.Wizards.Deployment.VistaRadioButton


End Class
