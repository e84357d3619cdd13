<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProjectSelectModifyAction
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    'ProjectSelectModifyAction overrides dispose to clean up the component list.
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
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdTurnProjectOff = New TorreTo.Shell.CommandButton()
        Me.cmdModifySettings = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdTurnProjectOff
        '
        Me.cmdTurnProjectOff.BackColor = System.Drawing.Color.White
        Me.cmdTurnProjectOff.ClickImage = Nothing
        Me.cmdTurnProjectOff.Description = "Disable this project."
        Me.cmdTurnProjectOff.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdTurnProjectOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdTurnProjectOff.Image = Nothing
        Me.cmdTurnProjectOff.Location = New System.Drawing.Point(3, 73)
        Me.cmdTurnProjectOff.Name = "cmdTurnProjectOff"
        Me.cmdTurnProjectOff.Size = New System.Drawing.Size(343, 64)
        Me.cmdTurnProjectOff.StretchToFit = True
        Me.cmdTurnProjectOff.TabIndex = 1
        Me.cmdTurnProjectOff.Text = "Turn it off"
        '
        'cmdModifySettings
        '
        Me.cmdModifySettings.BackColor = System.Drawing.Color.White
        Me.cmdModifySettings.ClickImage = Nothing
        Me.cmdModifySettings.Description = "Settings include name, description, and subscribers."
        Me.cmdModifySettings.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdModifySettings.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdModifySettings.Image = Nothing
        Me.cmdModifySettings.Location = New System.Drawing.Point(3, 3)
        Me.cmdModifySettings.Name = "cmdModifySettings"
        Me.cmdModifySettings.Size = New System.Drawing.Size(343, 64)
        Me.cmdModifySettings.StretchToFit = True
        Me.cmdModifySettings.TabIndex = 0
        Me.cmdModifySettings.Text = "Manage project settings"
        '
        'ProjectSelectModifyAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdTurnProjectOff)
        Me.Controls.Add(Me.cmdModifySettings)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ProjectSelectModifyAction"
        Me.Size = New System.Drawing.Size(349, 146)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdTurnProjectOff As TorreTo.Shell.CommandButton
    Friend WithEvents cmdModifySettings As TorreTo.Shell.CommandButton
End Class
