<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CouponSelectQualifierType
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    'This form overrides dispose to clean up the component list.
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
        Me.cmdManageButtons = New TorreTo.Shell.CommandButton()
        Me.cmdManageMinorCategories = New TorreTo.Shell.CommandButton()
        Me.cmdFinishManage = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdManageButtons
        '
        Me.cmdManageButtons.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdManageButtons.BackColor = System.Drawing.Color.White
        Me.cmdManageButtons.ClickImage = Nothing
        Me.cmdManageButtons.Description = "I want to manage selected screen buttons that qualify for this coupon."
        Me.cmdManageButtons.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageButtons.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageButtons.Image = Nothing
        Me.cmdManageButtons.Location = New System.Drawing.Point(3, 73)
        Me.cmdManageButtons.Name = "cmdManageButtons"
        Me.cmdManageButtons.Size = New System.Drawing.Size(384, 64)
        Me.cmdManageButtons.StretchToFit = True
        Me.cmdManageButtons.TabIndex = 1
        Me.cmdManageButtons.Text = "Screen buttons"
        '
        'cmdManageMinorCategories
        '
        Me.cmdManageMinorCategories.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdManageMinorCategories.BackColor = System.Drawing.Color.White
        Me.cmdManageMinorCategories.ClickImage = Nothing
        Me.cmdManageMinorCategories.Description = "I want to manage minor categories that qualify for this coupon. "
        Me.cmdManageMinorCategories.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageMinorCategories.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageMinorCategories.Image = Nothing
        Me.cmdManageMinorCategories.Location = New System.Drawing.Point(3, 3)
        Me.cmdManageMinorCategories.Name = "cmdManageMinorCategories"
        Me.cmdManageMinorCategories.Size = New System.Drawing.Size(384, 64)
        Me.cmdManageMinorCategories.StretchToFit = True
        Me.cmdManageMinorCategories.TabIndex = 0
        Me.cmdManageMinorCategories.Text = "Minor categories"
        '
        'cmdFinishManage
        '
        Me.cmdFinishManage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFinishManage.BackColor = System.Drawing.Color.White
        Me.cmdFinishManage.ClickImage = Nothing
        Me.cmdFinishManage.Description = "I'm done managing settings."
        Me.cmdFinishManage.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdFinishManage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdFinishManage.Image = Nothing
        Me.cmdFinishManage.Location = New System.Drawing.Point(3, 143)
        Me.cmdFinishManage.Name = "cmdFinishManage"
        Me.cmdFinishManage.Size = New System.Drawing.Size(384, 64)
        Me.cmdFinishManage.StretchToFit = True
        Me.cmdFinishManage.TabIndex = 2
        Me.cmdFinishManage.Text = "Neither, I'm finished"
        '
        'CouponSelectQualifierType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdFinishManage)
        Me.Controls.Add(Me.cmdManageButtons)
        Me.Controls.Add(Me.cmdManageMinorCategories)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CouponSelectQualifierType"
        Me.Size = New System.Drawing.Size(390, 219)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmdManageButtons As TorreTo.Shell.CommandButton
    Friend WithEvents cmdManageMinorCategories As TorreTo.Shell.CommandButton
    Friend WithEvents cmdFinishManage As TorreTo.Shell.CommandButton

End Class
