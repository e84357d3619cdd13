<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated(), _
 Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class CouponChooseDiscountLevel
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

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
    Me.lblDiscountLevel = New System.Windows.Forms.Label
    Me.lblErrorMessage = New System.Windows.Forms.Label
    Me.cmbDiscounts = New System.Windows.Forms.ComboBox
    Me.SuspendLayout()
    '
    'lblDiscountLevel
    '
    Me.lblDiscountLevel.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblDiscountLevel.Font = New System.Drawing.Font("Segoe UI", 9!)
    Me.lblDiscountLevel.Location = New System.Drawing.Point(0, 0)
    Me.lblDiscountLevel.Name = "lblDiscountLevel"
    Me.lblDiscountLevel.Size = New System.Drawing.Size(390, 15)
    Me.lblDiscountLevel.TabIndex = 0
    Me.lblDiscountLevel.Text = "Choose Discount"
    Me.lblDiscountLevel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'lblErrorMessage
    '
    Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
    Me.lblErrorMessage.Location = New System.Drawing.Point(3, 140)
    Me.lblErrorMessage.Name = "lblErrorMessage"
    Me.lblErrorMessage.Size = New System.Drawing.Size(384, 80)
    Me.lblErrorMessage.TabIndex = 2
    Me.lblErrorMessage.Text = "[Error Message]"
    Me.lblErrorMessage.Visible = False
    '
    'cmbDiscounts
    '
    Me.cmbDiscounts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmbDiscounts.FormattingEnabled = True
    Me.cmbDiscounts.Location = New System.Drawing.Point(4, 19)
    Me.cmbDiscounts.Name = "cmbDiscounts"
    Me.cmbDiscounts.Size = New System.Drawing.Size(386, 23)
    Me.cmbDiscounts.TabIndex = 3
    '
    'CouponChooseDiscountLevel
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.Transparent
    Me.Controls.Add(Me.cmbDiscounts)
    Me.Controls.Add(Me.lblErrorMessage)
    Me.Controls.Add(Me.lblDiscountLevel)
    Me.Font = New System.Drawing.Font("Segoe UI", 9!)
    Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
    Me.Margin = New System.Windows.Forms.Padding(0)
    Me.Name = "CouponChooseDiscountLevel"
    Me.Size = New System.Drawing.Size(390, 236)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents lblDiscountLevel As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents cmbDiscounts As System.Windows.Forms.ComboBox

End Class
