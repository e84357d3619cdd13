<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonSelectModifyAction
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
        Me.cmdManageItem = New TorreTo.Shell.CommandButton()
        Me.cmdManageSettings = New TorreTo.Shell.CommandButton()
        Me.cmdOnOff = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdManageItem
        '
        Me.cmdManageItem.BackColor = System.Drawing.Color.White
        Me.cmdManageItem.ClickImage = Nothing
        Me.cmdManageItem.Description = "I want to change the item that is associated to this button."
        Me.cmdManageItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdManageItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageItem.Image = Nothing
        Me.cmdManageItem.Location = New System.Drawing.Point(3, 73)
        Me.cmdManageItem.Name = "cmdManageItem"
        Me.cmdManageItem.Size = New System.Drawing.Size(449, 64)
        Me.cmdManageItem.StretchToFit = True
        Me.cmdManageItem.TabIndex = 3
        Me.cmdManageItem.Text = "Manage the item linked to this button"
        '
        'cmdManageSettings
        '
        Me.cmdManageSettings.BackColor = System.Drawing.Color.White
        Me.cmdManageSettings.ClickImage = Nothing
        Me.cmdManageSettings.Description = "Lots of settings to change, or you could just replace this text."
        Me.cmdManageSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdManageSettings.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageSettings.Image = Nothing
        Me.cmdManageSettings.Location = New System.Drawing.Point(3, 3)
        Me.cmdManageSettings.Name = "cmdManageSettings"
        Me.cmdManageSettings.Size = New System.Drawing.Size(449, 64)
        Me.cmdManageSettings.StretchToFit = True
        Me.cmdManageSettings.TabIndex = 2
        Me.cmdManageSettings.Text = "Manage all button settings"
        '
        'cmdOnOff
        '
        Me.cmdOnOff.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOnOff.BackColor = System.Drawing.Color.White
        Me.cmdOnOff.ClickImage = Nothing
        Me.cmdOnOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdOnOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdOnOff.Image = Nothing
        Me.cmdOnOff.Location = New System.Drawing.Point(3, 143)
        Me.cmdOnOff.Name = "cmdOnOff"
        Me.cmdOnOff.Size = New System.Drawing.Size(449, 64)
        Me.cmdOnOff.StretchToFit = True
        Me.cmdOnOff.TabIndex = 4
        Me.cmdOnOff.Text = "On/Off"
        '
        'ButtonSelectModifyAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdOnOff)
        Me.Controls.Add(Me.cmdManageItem)
        Me.Controls.Add(Me.cmdManageSettings)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonSelectModifyAction"
        Me.Size = New System.Drawing.Size(455, 214)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdManageItem As TorreTo.Shell.CommandButton
    Friend WithEvents cmdManageSettings As TorreTo.Shell.CommandButton
    Friend WithEvents cmdOnOff As TorreTo.Shell.CommandButton

End Class
