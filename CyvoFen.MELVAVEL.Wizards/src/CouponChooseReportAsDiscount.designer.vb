<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CouponChooseReportAsDiscount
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
        Me.optReportAsRegular = New CyvoFen.MELVAVEL.Wizards.Deployment.VistaRadioButton
        Me.optReportAsDiscount = New CyvoFen.MELVAVEL.Wizards.Deployment.VistaRadioButton
        Me.SuspendLayout()
        '
        'optReportAsRegular
        '
        Me.optReportAsRegular.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optReportAsRegular.BackColor = System.Drawing.Color.White
        Me.optReportAsRegular.Description = ""
        Me.optReportAsRegular.Image = Nothing
        Me.optReportAsRegular.ImageType = CyvoFen.MELVAVEL.Wizards.Deployment.VistaRadioButton.ImageTypes.CheckShield
        Me.optReportAsRegular.Location = New System.Drawing.Point(3, 89)
        Me.optReportAsRegular.Name = "optReportAsRegular"
        Me.optReportAsRegular.Size = New System.Drawing.Size(409, 80)
        Me.optReportAsRegular.TabIndex = 1
        Me.optReportAsRegular.Text = "No, do not report this as a discount"
        '
        'optReportAsDiscount
        '
        Me.optReportAsDiscount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optReportAsDiscount.BackColor = System.Drawing.Color.White
        Me.optReportAsDiscount.Description = ""
        Me.optReportAsDiscount.Image = Nothing
        Me.optReportAsDiscount.ImageType = CyvoFen.MELVAVEL.Wizards.Deployment.VistaRadioButton.ImageTypes.CheckShield
        Me.optReportAsDiscount.Location = New System.Drawing.Point(3, 3)
        Me.optReportAsDiscount.Name = "optReportAsDiscount"
        Me.optReportAsDiscount.Size = New System.Drawing.Size(409, 80)
        Me.optReportAsDiscount.TabIndex = 0
        Me.optReportAsDiscount.Text = "Yes, report this as a discount"
        '
        'CouponChooseReportAsDiscount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.optReportAsRegular)
        Me.Controls.Add(Me.optReportAsDiscount)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CouponChooseReportAsDiscount"
        Me.Size = New System.Drawing.Size(415, 185)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optReportAsRegular As CyvoFen.MELVAVEL.Wizards.Deployment.VistaRadioButton
    Friend WithEvents optReportAsDiscount As CyvoFen.MELVAVEL.Wizards.Deployment.VistaRadioButton

End Class
