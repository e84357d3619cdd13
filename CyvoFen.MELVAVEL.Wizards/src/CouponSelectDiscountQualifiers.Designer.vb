<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CouponSelectDiscountQualifiers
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
        Me.lblDiscounts = New System.Windows.Forms.Label
        Me.chkDiscountLevels = New System.Windows.Forms.CheckedListBox
        Me.SuspendLayout()
        '
        'lblDiscounts
        '
        Me.lblDiscounts.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDiscounts.Location = New System.Drawing.Point(0, 0)
        Me.lblDiscounts.Name = "lblDiscounts"
        Me.lblDiscounts.Size = New System.Drawing.Size(390, 15)
        Me.lblDiscounts.TabIndex = 0
        Me.lblDiscounts.Text = "Select discount qualifiers"
        Me.lblDiscounts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkDiscountLevels
        '
        Me.chkDiscountLevels.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDiscountLevels.FormattingEnabled = True
        Me.chkDiscountLevels.Location = New System.Drawing.Point(4, 19)
        Me.chkDiscountLevels.Name = "chkDiscountLevels"
        Me.chkDiscountLevels.Size = New System.Drawing.Size(386, 292)
        Me.chkDiscountLevels.TabIndex = 1
        '
        'CouponSelectDiscountQualifiers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.chkDiscountLevels)
        Me.Controls.Add(Me.lblDiscounts)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CouponSelectDiscountQualifiers"
        Me.Size = New System.Drawing.Size(390, 348)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDiscounts As System.Windows.Forms.Label
    Friend WithEvents chkDiscountLevels As System.Windows.Forms.CheckedListBox

End Class
