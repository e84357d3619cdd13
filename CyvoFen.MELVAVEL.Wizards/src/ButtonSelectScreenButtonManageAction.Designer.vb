<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonSelectScreenButtonManageAction
    Inherits TorreTo.Shell.Wizard.WizardPage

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
        Me.cmdManageScreenButton = New TorreTo.Shell.CommandButton()
        Me.cmdManageBaseButton = New TorreTo.Shell.CommandButton()
        Me.cmdManageItem = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdManageScreenButton
        '
        Me.cmdManageScreenButton.BackColor = System.Drawing.Color.White
        Me.cmdManageScreenButton.ClickImage = Nothing
        Me.cmdManageScreenButton.Description = "Lots of settings to change, or you could just replace this text."
        Me.cmdManageScreenButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageScreenButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageScreenButton.Image = Nothing
        Me.cmdManageScreenButton.Location = New System.Drawing.Point(3, 3)
        Me.cmdManageScreenButton.Name = "cmdManageScreenButton"
        Me.cmdManageScreenButton.Size = New System.Drawing.Size(461, 64)
        Me.cmdManageScreenButton.StretchToFit = True
        Me.cmdManageScreenButton.TabIndex = 3
        Me.cmdManageScreenButton.Text = "Manage the Screen Button Only"
        '
        'cmdManageBaseButton
        '
        Me.cmdManageBaseButton.BackColor = System.Drawing.Color.White
        Me.cmdManageBaseButton.ClickImage = Nothing
        Me.cmdManageBaseButton.Description = "Lots of settings to change, or you could just replace this text."
        Me.cmdManageBaseButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageBaseButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageBaseButton.Image = Nothing
        Me.cmdManageBaseButton.Location = New System.Drawing.Point(3, 143)
        Me.cmdManageBaseButton.Name = "cmdManageBaseButton"
        Me.cmdManageBaseButton.Size = New System.Drawing.Size(461, 64)
        Me.cmdManageBaseButton.StretchToFit = True
        Me.cmdManageBaseButton.TabIndex = 4
        Me.cmdManageBaseButton.Text = "Manage the Base Button"
        Me.cmdManageBaseButton.Visible = False
        '
        'cmdManageItem
        '
        Me.cmdManageItem.BackColor = System.Drawing.Color.White
        Me.cmdManageItem.ClickImage = Nothing
        Me.cmdManageItem.Description = "Lots of settings to change, or you could just replace this text."
        Me.cmdManageItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageItem.Image = Nothing
        Me.cmdManageItem.Location = New System.Drawing.Point(3, 73)
        Me.cmdManageItem.Name = "cmdManageItem"
        Me.cmdManageItem.Size = New System.Drawing.Size(461, 64)
        Me.cmdManageItem.StretchToFit = True
        Me.cmdManageItem.TabIndex = 5
        Me.cmdManageItem.Text = "Manage the Item"
        '
        'ButtonSelectScreenButtonManageAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdManageItem)
        Me.Controls.Add(Me.cmdManageBaseButton)
        Me.Controls.Add(Me.cmdManageScreenButton)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonSelectScreenButtonManageAction"
        Me.Size = New System.Drawing.Size(467, 213)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdManageScreenButton As TorreTo.Shell.CommandButton
    Friend WithEvents cmdManageBaseButton As TorreTo.Shell.CommandButton
    Friend WithEvents cmdManageItem As TorreTo.Shell.CommandButton
End Class
