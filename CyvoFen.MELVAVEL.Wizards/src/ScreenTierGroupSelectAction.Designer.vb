<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScreenTierGroupSelectAction
    Inherits TorreTo.Shell.Wizard.WizardPage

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
        Me.cmdAddScreenTierGroup = New TorreTo.Shell.CommandButton
        Me.cmdManageScreenTierGroup = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdAddScreenTierGroup
        '
        Me.cmdAddScreenTierGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddScreenTierGroup.BackColor = System.Drawing.Color.White
        Me.cmdAddScreenTierGroup.ClickImage = Nothing
        Me.cmdAddScreenTierGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddScreenTierGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddScreenTierGroup.Image = Nothing
        Me.cmdAddScreenTierGroup.Location = New System.Drawing.Point(3, 3)
        Me.cmdAddScreenTierGroup.Name = "cmdAddScreenTierGroup"
        Me.cmdAddScreenTierGroup.Size = New System.Drawing.Size(397, 64)
        Me.cmdAddScreenTierGroup.StretchToFit = True
        Me.cmdAddScreenTierGroup.TabIndex = 1
        Me.cmdAddScreenTierGroup.Text = "Add New Screen Tier Group"
        '
        'cmdManageScreenTierGroup
        '
        Me.cmdManageScreenTierGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdManageScreenTierGroup.BackColor = System.Drawing.Color.White
        Me.cmdManageScreenTierGroup.ClickImage = Nothing
        Me.cmdManageScreenTierGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageScreenTierGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageScreenTierGroup.Image = Nothing
        Me.cmdManageScreenTierGroup.Location = New System.Drawing.Point(3, 73)
        Me.cmdManageScreenTierGroup.Name = "cmdManageScreenTierGroup"
        Me.cmdManageScreenTierGroup.Size = New System.Drawing.Size(397, 64)
        Me.cmdManageScreenTierGroup.StretchToFit = True
        Me.cmdManageScreenTierGroup.TabIndex = 2
        Me.cmdManageScreenTierGroup.Text = "Manage Existing Screen Tier Group"
        '
        'ScreenTierGroupSelectAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdManageScreenTierGroup)
        Me.Controls.Add(Me.cmdAddScreenTierGroup)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ScreenTierGroupSelectAction"
        Me.Size = New System.Drawing.Size(403, 153)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdAddScreenTierGroup As TorreTo.Shell.CommandButton
    Friend WithEvents cmdManageScreenTierGroup As TorreTo.Shell.CommandButton

End Class
