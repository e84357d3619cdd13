<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class CouponSelectManageAction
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
        Me.cmdManageCouponQualifiers = New TorreTo.Shell.CommandButton()
        Me.cmdManageAllSettings = New TorreTo.Shell.CommandButton()
        Me.cmdChangeCoupontType = New TorreTo.Shell.CommandButton()
        Me.cmdChangeItem = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdManageCouponQualifiers
        '
        Me.cmdManageCouponQualifiers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdManageCouponQualifiers.BackColor = System.Drawing.Color.White
        Me.cmdManageCouponQualifiers.ClickImage = Nothing
        Me.cmdManageCouponQualifiers.Description = "I want to manage the comp qualifiers."
        Me.cmdManageCouponQualifiers.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageCouponQualifiers.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageCouponQualifiers.Image = Nothing
        Me.cmdManageCouponQualifiers.Location = New System.Drawing.Point(3, 143)
        Me.cmdManageCouponQualifiers.Name = "cmdManageCouponQualifiers"
        Me.cmdManageCouponQualifiers.Size = New System.Drawing.Size(384, 64)
        Me.cmdManageCouponQualifiers.StretchToFit = True
        Me.cmdManageCouponQualifiers.TabIndex = 3
        Me.cmdManageCouponQualifiers.Text = "Change comp qualifiers"
        '
        'cmdManageAllSettings
        '
        Me.cmdManageAllSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdManageAllSettings.BackColor = System.Drawing.Color.White
        Me.cmdManageAllSettings.ClickImage = Nothing
        Me.cmdManageAllSettings.Description = "Settings include ...."
        Me.cmdManageAllSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageAllSettings.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageAllSettings.Image = Nothing
        Me.cmdManageAllSettings.Location = New System.Drawing.Point(3, 3)
        Me.cmdManageAllSettings.Name = "cmdManageAllSettings"
        Me.cmdManageAllSettings.Size = New System.Drawing.Size(384, 64)
        Me.cmdManageAllSettings.StretchToFit = True
        Me.cmdManageAllSettings.TabIndex = 0
        Me.cmdManageAllSettings.Text = "Manage all comp settings"
        '
        'cmdChangeCoupontType
        '
        Me.cmdChangeCoupontType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdChangeCoupontType.BackColor = System.Drawing.Color.White
        Me.cmdChangeCoupontType.ClickImage = Nothing
        Me.cmdChangeCoupontType.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdChangeCoupontType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdChangeCoupontType.Image = Nothing
        Me.cmdChangeCoupontType.Location = New System.Drawing.Point(3, 73)
        Me.cmdChangeCoupontType.Name = "cmdChangeCoupontType"
        Me.cmdChangeCoupontType.Size = New System.Drawing.Size(384, 64)
        Me.cmdChangeCoupontType.StretchToFit = True
        Me.cmdChangeCoupontType.TabIndex = 2
        Me.cmdChangeCoupontType.Text = "Change comp type"
        '
        'cmdChangeItem
        '
        Me.cmdChangeItem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdChangeItem.BackColor = System.Drawing.Color.White
        Me.cmdChangeItem.ClickImage = Nothing
        Me.cmdChangeItem.Description = "I want to change the item that is associated to this button."
        Me.cmdChangeItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdChangeItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdChangeItem.Image = Nothing
        Me.cmdChangeItem.Location = New System.Drawing.Point(3, 213)
        Me.cmdChangeItem.Name = "cmdChangeItem"
        Me.cmdChangeItem.Size = New System.Drawing.Size(384, 64)
        Me.cmdChangeItem.StretchToFit = True
        Me.cmdChangeItem.TabIndex = 1
        Me.cmdChangeItem.Text = "Manage the item linked to this comp"
        Me.cmdChangeItem.Visible = False
        '
        'CouponSelectManageAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdChangeItem)
        Me.Controls.Add(Me.cmdChangeCoupontType)
        Me.Controls.Add(Me.cmdManageCouponQualifiers)
        Me.Controls.Add(Me.cmdManageAllSettings)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CouponSelectManageAction"
        Me.Size = New System.Drawing.Size(390, 287)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdManageCouponQualifiers As TorreTo.Shell.CommandButton
    Friend WithEvents cmdManageAllSettings As TorreTo.Shell.CommandButton
    Friend WithEvents cmdChangeCoupontType As TorreTo.Shell.CommandButton
    Friend WithEvents cmdChangeItem As TorreTo.Shell.CommandButton

End Class
