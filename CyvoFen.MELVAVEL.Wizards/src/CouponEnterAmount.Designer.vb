<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class CouponEnterAmount
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Friend WithEvents txtReductionAmount As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtReductionAmount = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblAmount = New System.Windows.Forms.Label
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtReductionAmount
        '
        Me.txtReductionAmount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtReductionAmount.Border.Class = "TextBoxBorder"
        Me.txtReductionAmount.Location = New System.Drawing.Point(3, 18)
        Me.txtReductionAmount.MaxLength = 7
        Me.txtReductionAmount.Name = "txtReductionAmount"
        Me.txtReductionAmount.Size = New System.Drawing.Size(384, 23)
        Me.txtReductionAmount.TabIndex = 1
        '
        'lblAmount
        '
        Me.lblAmount.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAmount.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblAmount.Location = New System.Drawing.Point(0, 0)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(390, 15)
        Me.lblAmount.TabIndex = 0
        Me.lblAmount.Text = "Enter Amount"
        Me.lblAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'CouponEnterAmount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.txtReductionAmount)
        Me.Controls.Add(Me.lblAmount)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CouponEnterAmount"
        Me.Size = New System.Drawing.Size(390, 236)
        Me.ResumeLayout(False)

    End Sub

End Class
