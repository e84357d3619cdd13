<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ProjectTurnOnOff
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
        Me.cmdTurnProjectOnOff = New TorreTo.Shell.CommandButton
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdTurnProjectOnOff
        '
        Me.cmdTurnProjectOnOff.BackColor = System.Drawing.Color.White
        Me.cmdTurnProjectOnOff.ClickImage = Nothing
        Me.cmdTurnProjectOnOff.Description = "Sites can now join this project.<br>All settings have retained their last known " & _
            "values."
        Me.cmdTurnProjectOnOff.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdTurnProjectOnOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdTurnProjectOnOff.Image = Nothing
        Me.cmdTurnProjectOnOff.Location = New System.Drawing.Point(3, 3)
        Me.cmdTurnProjectOnOff.Name = "cmdTurnProjectOnOff"
        Me.cmdTurnProjectOnOff.Size = New System.Drawing.Size(469, 64)
        Me.cmdTurnProjectOnOff.StretchToFit = True
        Me.cmdTurnProjectOnOff.TabIndex = 0
        Me.cmdTurnProjectOnOff.Text = "Yes, turn on this project"
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 78)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(469, 50)
        Me.lblErrorMessage.TabIndex = 1
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'ProjectTurnOnOff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.cmdTurnProjectOnOff)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ProjectTurnOnOff"
        Me.Size = New System.Drawing.Size(475, 145)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdTurnProjectOnOff As TorreTo.Shell.CommandButton
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label

End Class
