<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LanguagesModifyAction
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
        Me.cmdTurnOnOff = New TorreTo.Shell.CommandButton()
        Me.cmdChangeSettings = New TorreTo.Shell.CommandButton()
        Me.cmdChangeSubscriptions = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdTurnOnOff
        '
        Me.cmdTurnOnOff.BackColor = System.Drawing.Color.White
        Me.cmdTurnOnOff.ClickImage = Nothing
        Me.cmdTurnOnOff.Description = "Set at runtime."
        Me.cmdTurnOnOff.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdTurnOnOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdTurnOnOff.Image = Nothing
        Me.cmdTurnOnOff.Location = New System.Drawing.Point(3, 143)
        Me.cmdTurnOnOff.Name = "cmdTurnOnOff"
        Me.cmdTurnOnOff.Size = New System.Drawing.Size(407, 64)
        Me.cmdTurnOnOff.StretchToFit = True
        Me.cmdTurnOnOff.TabIndex = 1
        Me.cmdTurnOnOff.Text = "Set at runtime."
        '
        'cmdChangeSettings
        '
        Me.cmdChangeSettings.BackColor = System.Drawing.Color.White
        Me.cmdChangeSettings.ClickImage = Nothing
        Me.cmdChangeSettings.Description = "Settings include item names, button names, tier subscriptions, etc."
        Me.cmdChangeSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdChangeSettings.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdChangeSettings.Image = Nothing
        Me.cmdChangeSettings.Location = New System.Drawing.Point(3, 3)
        Me.cmdChangeSettings.Name = "cmdChangeSettings"
        Me.cmdChangeSettings.Size = New System.Drawing.Size(407, 64)
        Me.cmdChangeSettings.StretchToFit = True
        Me.cmdChangeSettings.TabIndex = 0
        Me.cmdChangeSettings.Text = "Manage all language tier settings"
        '
        'cmdChangeSubscriptions
        '
        Me.cmdChangeSubscriptions.BackColor = System.Drawing.Color.White
        Me.cmdChangeSubscriptions.ClickImage = Nothing
        Me.cmdChangeSubscriptions.Description = "I want to change the language tier of a restaurant or multiple restaurants."
        Me.cmdChangeSubscriptions.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdChangeSubscriptions.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdChangeSubscriptions.Image = Nothing
        Me.cmdChangeSubscriptions.Location = New System.Drawing.Point(3, 73)
        Me.cmdChangeSubscriptions.Name = "cmdChangeSubscriptions"
        Me.cmdChangeSubscriptions.Size = New System.Drawing.Size(407, 64)
        Me.cmdChangeSubscriptions.StretchToFit = True
        Me.cmdChangeSubscriptions.TabIndex = 2
        Me.cmdChangeSubscriptions.Text = "Subscribe a site to a different language tier"
        '
        'LanguagesModifyAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdChangeSubscriptions)
        Me.Controls.Add(Me.cmdTurnOnOff)
        Me.Controls.Add(Me.cmdChangeSettings)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "LanguagesModifyAction"
        Me.Size = New System.Drawing.Size(413, 217)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdTurnOnOff As TorreTo.Shell.CommandButton
    Friend WithEvents cmdChangeSettings As TorreTo.Shell.CommandButton
    Friend WithEvents cmdChangeSubscriptions As TorreTo.Shell.CommandButton
End Class
