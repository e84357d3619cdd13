<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CouponChooseExcludeFromCheck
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
        Me.optDoNotExcludeFromCheck = New VistaRadioButton
        Me.optExcludeFromCheck = New VistaRadioButton
        Me.SuspendLayout()
        '
        'optDoNotExcludeFromCheck
        '
        Me.optDoNotExcludeFromCheck.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optDoNotExcludeFromCheck.BackColor = System.Drawing.Color.White
        Me.optDoNotExcludeFromCheck.Description = ""
        Me.optDoNotExcludeFromCheck.Image = Nothing
        Me.optDoNotExcludeFromCheck.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optDoNotExcludeFromCheck.Location = New System.Drawing.Point(3, 89)
        Me.optDoNotExcludeFromCheck.Name = "optDoNotExcludeFromCheck"
        Me.optDoNotExcludeFromCheck.Size = New System.Drawing.Size(409, 80)
        Me.optDoNotExcludeFromCheck.TabIndex = 1
        Me.optDoNotExcludeFromCheck.Text = "No, do not Apply to First Separate Check"
        '
        'optExcludeFromCheck
        '
        Me.optExcludeFromCheck.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optExcludeFromCheck.BackColor = System.Drawing.Color.White
        Me.optExcludeFromCheck.Description = ""
        Me.optExcludeFromCheck.Image = Nothing
        Me.optExcludeFromCheck.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optExcludeFromCheck.Location = New System.Drawing.Point(3, 3)
        Me.optExcludeFromCheck.Name = "optExcludeFromCheck"
        Me.optExcludeFromCheck.Size = New System.Drawing.Size(409, 80)
        Me.optExcludeFromCheck.TabIndex = 0
        Me.optExcludeFromCheck.Text = "Yes, apply to First Separate Check"
        '
        'CouponChooseExcludeFromCheck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.optDoNotExcludeFromCheck)
        Me.Controls.Add(Me.optExcludeFromCheck)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CouponChooseExcludeFromCheck"
        Me.Size = New System.Drawing.Size(415, 185)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optDoNotExcludeFromCheck As VistaRadioButton
    Friend WithEvents optExcludeFromCheck As VistaRadioButton

End Class
