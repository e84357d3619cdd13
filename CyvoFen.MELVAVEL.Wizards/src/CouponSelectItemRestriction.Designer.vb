<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CouponSelectItemRestriction
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    'Form overrides dispose to clean up the component list.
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
        Me.cmdMultipleItems = New TorreTo.Shell.CommandButton
        Me.cmdSingleItem = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdMultipleItems
        '
        Me.cmdMultipleItems.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMultipleItems.BackColor = System.Drawing.Color.White
        Me.cmdMultipleItems.ClickImage = Nothing
        Me.cmdMultipleItems.Description = "This coupon can only be used for a specific button or buttons."
        Me.cmdMultipleItems.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdMultipleItems.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdMultipleItems.Image = Nothing
        Me.cmdMultipleItems.Location = New System.Drawing.Point(3, 73)
        Me.cmdMultipleItems.Name = "cmdMultipleItems"
        Me.cmdMultipleItems.Size = New System.Drawing.Size(384, 64)
        Me.cmdMultipleItems.StretchToFit = True
        Me.cmdMultipleItems.TabIndex = 1
        Me.cmdMultipleItems.Text = "No, I want to choose the buttons for this coupon"
        '
        'cmdSingleItem
        '
        Me.cmdSingleItem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSingleItem.BackColor = System.Drawing.Color.White
        Me.cmdSingleItem.ClickImage = Nothing
        Me.cmdSingleItem.Description = "Users that can access this coupon will be able to apply it to any button."
        Me.cmdSingleItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdSingleItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdSingleItem.Image = Nothing
        Me.cmdSingleItem.Location = New System.Drawing.Point(3, 3)
        Me.cmdSingleItem.Name = "cmdSingleItem"
        Me.cmdSingleItem.Size = New System.Drawing.Size(384, 64)
        Me.cmdSingleItem.StretchToFit = True
        Me.cmdSingleItem.TabIndex = 0
        Me.cmdSingleItem.Text = "Yes, this coupon can be used for any menu button"
        '
        'CouponSelectItemRestriction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdMultipleItems)
        Me.Controls.Add(Me.cmdSingleItem)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CouponSelectItemRestriction"
        Me.Size = New System.Drawing.Size(390, 160)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdMultipleItems As TorreTo.Shell.CommandButton
    Friend WithEvents cmdSingleItem As TorreTo.Shell.CommandButton
End Class
