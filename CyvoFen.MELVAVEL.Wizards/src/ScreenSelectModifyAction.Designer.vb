<System.ComponentModel.ToolboxItem(False)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScreenSelectModifyAction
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
        Me.cmdOnOff = New TorreTo.Shell.CommandButton()
        Me.cmdManageSettings = New TorreTo.Shell.CommandButton()
        Me.cmdScreenType = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdOnOff
        '
        Me.cmdOnOff.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOnOff.BackColor = System.Drawing.Color.White
        Me.cmdOnOff.ClickImage = Nothing
        Me.cmdOnOff.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdOnOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdOnOff.Image = Nothing
        Me.cmdOnOff.Location = New System.Drawing.Point(3, 143)
        Me.cmdOnOff.Name = "cmdOnOff"
        Me.cmdOnOff.Size = New System.Drawing.Size(384, 64)
        Me.cmdOnOff.StretchToFit = True
        Me.cmdOnOff.TabIndex = 1
        Me.cmdOnOff.Text = "On/Off"
        '
        'cmdManageSettings
        '
        Me.cmdManageSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdManageSettings.BackColor = System.Drawing.Color.White
        Me.cmdManageSettings.ClickImage = Nothing
        Me.cmdManageSettings.Description = "Settings include name, description, screen tier group subscription, etc."
        Me.cmdManageSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageSettings.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageSettings.Image = Nothing
        Me.cmdManageSettings.Location = New System.Drawing.Point(3, 3)
        Me.cmdManageSettings.Name = "cmdManageSettings"
        Me.cmdManageSettings.Size = New System.Drawing.Size(384, 64)
        Me.cmdManageSettings.StretchToFit = True
        Me.cmdManageSettings.TabIndex = 0
        Me.cmdManageSettings.Text = "Manage all screen settings"
        '
        'cmdScreenType
        '
        Me.cmdScreenType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdScreenType.BackColor = System.Drawing.Color.White
        Me.cmdScreenType.ClickImage = Nothing
        Me.cmdScreenType.Description = "Change screen type."
        Me.cmdScreenType.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdScreenType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdScreenType.Image = Nothing
        Me.cmdScreenType.Location = New System.Drawing.Point(3, 73)
        Me.cmdScreenType.Name = "cmdScreenType"
        Me.cmdScreenType.Size = New System.Drawing.Size(384, 64)
        Me.cmdScreenType.StretchToFit = True
        Me.cmdScreenType.TabIndex = 2
        Me.cmdScreenType.Text = "Change screen type to menu"
        '
        'ScreenSelectModifyAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdScreenType)
        Me.Controls.Add(Me.cmdOnOff)
        Me.Controls.Add(Me.cmdManageSettings)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ScreenSelectModifyAction"
        Me.Size = New System.Drawing.Size(390, 230)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdOnOff As TorreTo.Shell.CommandButton
    Friend WithEvents cmdManageSettings As TorreTo.Shell.CommandButton
    Friend WithEvents cmdScreenType As TorreTo.Shell.CommandButton

End Class
