<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class CouponChooseDecreasePrice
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
        Me.optMandatoryPriceReduction = New VistaRadioButton
        Me.optConditionalPriceReduction = New VistaRadioButton
        Me.SuspendLayout()
        '
        'optMandatoryPriceReduction
        '
        Me.optMandatoryPriceReduction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optMandatoryPriceReduction.BackColor = System.Drawing.Color.White
        Me.optMandatoryPriceReduction.Description = ""
        Me.optMandatoryPriceReduction.Image = Nothing
        Me.optMandatoryPriceReduction.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optMandatoryPriceReduction.Location = New System.Drawing.Point(3, 3)
        Me.optMandatoryPriceReduction.Name = "optMandatoryPriceReduction"
        Me.optMandatoryPriceReduction.Size = New System.Drawing.Size(492, 92)
        Me.optMandatoryPriceReduction.TabIndex = 1
        Me.optMandatoryPriceReduction.Text = "No, even if no reduction occurs"
        '
        'optConditionalPriceReduction
        '
        Me.optConditionalPriceReduction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optConditionalPriceReduction.BackColor = System.Drawing.Color.White
        Me.optConditionalPriceReduction.Description = ""
        Me.optConditionalPriceReduction.Image = Nothing
        Me.optConditionalPriceReduction.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optConditionalPriceReduction.Location = New System.Drawing.Point(3, 101)
        Me.optConditionalPriceReduction.Name = "optConditionalPriceReduction"
        Me.optConditionalPriceReduction.Size = New System.Drawing.Size(492, 92)
        Me.optConditionalPriceReduction.TabIndex = 0
        Me.optConditionalPriceReduction.Text = "Yes, only if reduction occurs"
        '
        'CouponChooseDecreasePrice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.optMandatoryPriceReduction)
        Me.Controls.Add(Me.optConditionalPriceReduction)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CouponChooseDecreasePrice"
        Me.Size = New System.Drawing.Size(498, 212)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optMandatoryPriceReduction As Cyvofen.MELVAVEL.Wizards.VistaRadioButton
    Friend WithEvents optConditionalPriceReduction As Cyvofen.MELVAVEL.Wizards.VistaRadioButton

End Class
