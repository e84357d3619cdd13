<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class MenuSelectManageAction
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
        Me.cmdManageSettings = New TorreTo.Shell.CommandButton
        Me.cmdManageScreens = New TorreTo.Shell.CommandButton
        Me.cmdOnOff = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdManageSettings
        '
        Me.cmdManageSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdManageSettings.BackColor = System.Drawing.Color.White
        Me.cmdManageSettings.ClickImage = Nothing
        Me.cmdManageSettings.Description = "Settings include name, available order screens, advanced options, etc. "
        Me.cmdManageSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageSettings.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageSettings.Image = Nothing
        Me.cmdManageSettings.Location = New System.Drawing.Point(3, 3)
        Me.cmdManageSettings.Name = "cmdManageSettings"
        Me.cmdManageSettings.Size = New System.Drawing.Size(384, 64)
        Me.cmdManageSettings.StretchToFit = True
        Me.cmdManageSettings.TabIndex = 0
        Me.cmdManageSettings.Text = "Manage all menu settings"
        '
        'cmdManageScreens
        '
        Me.cmdManageScreens.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdManageScreens.BackColor = System.Drawing.Color.White
        Me.cmdManageScreens.ClickImage = Nothing
        Me.cmdManageScreens.Description = "Add or remove the order screens on this menu."
        Me.cmdManageScreens.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageScreens.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageScreens.Image = Nothing
        Me.cmdManageScreens.Location = New System.Drawing.Point(3, 73)
        Me.cmdManageScreens.Name = "cmdManageScreens"
        Me.cmdManageScreens.Size = New System.Drawing.Size(384, 64)
        Me.cmdManageScreens.StretchToFit = True
        Me.cmdManageScreens.TabIndex = 1
        Me.cmdManageScreens.Text = "Manage order screens only"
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
        Me.cmdOnOff.TabIndex = 2
        Me.cmdOnOff.Text = "On/Off"
        '
        'MenuSelectManageAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdOnOff)
        Me.Controls.Add(Me.cmdManageScreens)
        Me.Controls.Add(Me.cmdManageSettings)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MenuSelectManageAction"
        Me.Size = New System.Drawing.Size(390, 218)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdManageSettings As TorreTo.Shell.CommandButton
    Friend WithEvents cmdManageScreens As TorreTo.Shell.CommandButton
    Friend WithEvents cmdOnOff As TorreTo.Shell.CommandButton

End Class
