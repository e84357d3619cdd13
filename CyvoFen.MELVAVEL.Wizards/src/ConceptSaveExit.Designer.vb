<System.ComponentModel.ToolboxItem(False)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConceptSaveExit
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
        Me.cmdCancel = New TorreTo.Shell.CommandButton
        Me.cmdSave = New TorreTo.Shell.CommandButton
        Me.ckSetToActive = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.White
        Me.cmdCancel.ClickImage = Nothing
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!)
        Me.cmdCancel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCancel.Image = Nothing
        Me.cmdCancel.Location = New System.Drawing.Point(3, 74)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(372, 66)
        Me.cmdCancel.StretchToFit = True
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "No, I do not want to save the changes I have just made"
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.White
        Me.cmdSave.ClickImage = Nothing
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!)
        Me.cmdSave.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdSave.Image = Nothing
        Me.cmdSave.Location = New System.Drawing.Point(3, 3)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(372, 64)
        Me.cmdSave.StretchToFit = True
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "Yes, I want to save the changes I have just made"
        '
        'ckSetToActive
        '
        Me.ckSetToActive.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckSetToActive.Checked = True
        Me.ckSetToActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckSetToActive.Location = New System.Drawing.Point(3, 161)
        Me.ckSetToActive.Name = "ckSetToActive"
        Me.ckSetToActive.Size = New System.Drawing.Size(372, 18)
        Me.ckSetToActive.TabIndex = 3
        Me.ckSetToActive.Text = "Make this restaurant concept my active concept when I first login"
        Me.ckSetToActive.UseVisualStyleBackColor = True
        '
        'ConceptSaveExit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.ckSetToActive)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ConceptSaveExit"
        Me.Size = New System.Drawing.Size(378, 181)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCancel As TorreTo.Shell.CommandButton
    Friend WithEvents cmdSave As TorreTo.Shell.CommandButton
    Friend WithEvents ckSetToActive As System.Windows.Forms.CheckBox

End Class
