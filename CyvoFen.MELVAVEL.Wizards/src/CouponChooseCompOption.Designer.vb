<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class CouponChooseCompOption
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
        Me.optLowPrice = New VistaRadioButton
        Me.optHighPrice = New VistaRadioButton
        Me.SuspendLayout()
        '
        'optLowPrice
        '
        Me.optLowPrice.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optLowPrice.BackColor = System.Drawing.Color.White
        Me.optLowPrice.Description = "The lowest priced item will be free."
        Me.optLowPrice.Image = Nothing
        Me.optLowPrice.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optLowPrice.Location = New System.Drawing.Point(3, 3)
        Me.optLowPrice.Name = "optLowPrice"
        Me.optLowPrice.Size = New System.Drawing.Size(461, 80)
        Me.optLowPrice.TabIndex = 0
        Me.optLowPrice.Text = "Lowest priced item"
        '
        'optHighPrice
        '
        Me.optHighPrice.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optHighPrice.BackColor = System.Drawing.Color.White
        Me.optHighPrice.Description = "The highest priced item will be free."
        Me.optHighPrice.Image = Nothing
        Me.optHighPrice.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optHighPrice.Location = New System.Drawing.Point(3, 89)
        Me.optHighPrice.Name = "optHighPrice"
        Me.optHighPrice.Size = New System.Drawing.Size(461, 80)
        Me.optHighPrice.TabIndex = 1
        Me.optHighPrice.Text = "Highest priced item"
        '
        'CouponChooseCompOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.optHighPrice)
        Me.Controls.Add(Me.optLowPrice)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CouponChooseCompOption"
        Me.Size = New System.Drawing.Size(467, 234)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optLowPrice As VistaRadioButton
    Friend WithEvents optHighPrice As VistaRadioButton

End Class
