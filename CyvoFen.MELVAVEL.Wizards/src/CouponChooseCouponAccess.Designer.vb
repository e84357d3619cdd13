<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class CouponChooseCouponAccess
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
        Me.optAllUsers = New VistaRadioButton
        Me.optManagerOnly = New VistaRadioButton
        Me.SuspendLayout()
        '
        'optAllUsers
        '
        Me.optAllUsers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optAllUsers.BackColor = System.Drawing.Color.White
        Me.optAllUsers.Description = ""
        Me.optAllUsers.Image = Nothing
        Me.optAllUsers.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optAllUsers.Location = New System.Drawing.Point(3, 89)
        Me.optAllUsers.Name = "optAllUsers"
        Me.optAllUsers.Size = New System.Drawing.Size(409, 80)
        Me.optAllUsers.TabIndex = 1
        Me.optAllUsers.Text = "No, regular POS users can access this coupon"
        '
        'optManagerOnly
        '
        Me.optManagerOnly.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optManagerOnly.BackColor = System.Drawing.Color.White
        Me.optManagerOnly.Description = ""
        Me.optManagerOnly.Image = Nothing
        Me.optManagerOnly.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optManagerOnly.Location = New System.Drawing.Point(3, 3)
        Me.optManagerOnly.Name = "optManagerOnly"
        Me.optManagerOnly.Size = New System.Drawing.Size(409, 80)
        Me.optManagerOnly.TabIndex = 0
        Me.optManagerOnly.Text = "Yes, only managers can access this coupon"
        '
        'CouponChooseCouponAccess
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.optAllUsers)
        Me.Controls.Add(Me.optManagerOnly)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CouponChooseCouponAccess"
        Me.Size = New System.Drawing.Size(415, 185)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optAllUsers As VistaRadioButton
    Friend WithEvents optManagerOnly As VistaRadioButton

End Class
