<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class CouponChooseMinimumCheckAmount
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
        Me.optNo = New VistaRadioButton
        Me.optYes = New VistaRadioButton
        Me.SuspendLayout()
        '
        'optNo
        '
        Me.optNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optNo.BackColor = System.Drawing.Color.White
        Me.optNo.Description = ""
        Me.optNo.Image = Nothing
        Me.optNo.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optNo.Location = New System.Drawing.Point(3, 89)
        Me.optNo.Name = "optNo"
        Me.optNo.Size = New System.Drawing.Size(436, 80)
        Me.optNo.TabIndex = 1
        Me.optNo.Text = "No minimum check amount is required to qualify for this comp"
        '
        'optYes
        '
        Me.optYes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optYes.BackColor = System.Drawing.Color.White
        Me.optYes.Description = ""
        Me.optYes.Image = Nothing
        Me.optYes.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optYes.Location = New System.Drawing.Point(3, 3)
        Me.optYes.Name = "optYes"
        Me.optYes.Size = New System.Drawing.Size(436, 80)
        Me.optYes.TabIndex = 0
        Me.optYes.Text = "Yes, a minimum check amount is required to qualify for this comp"
        '
        'CouponChooseRequiresMinimumAmount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.optNo)
        Me.Controls.Add(Me.optYes)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CouponChooseRequiresMinimumAmount"
        Me.Size = New System.Drawing.Size(442, 185)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optNo As Cyvofen.MELVAVEL.Wizards.VistaRadioButton
    Friend WithEvents optYes As Cyvofen.MELVAVEL.Wizards.VistaRadioButton

End Class
