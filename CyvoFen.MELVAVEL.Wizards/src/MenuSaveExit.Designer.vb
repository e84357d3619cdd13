<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuSaveExit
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

    'Required by the form designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the form designer
    'It can be modified using the form designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdCancelMenu = New TorreTo.Shell.CommandButton
        Me.cmdSaveMenu = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdCancelMenu
        '
        Me.cmdCancelMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelMenu.BackColor = System.Drawing.Color.White
        Me.cmdCancelMenu.ClickImage = Nothing
        Me.cmdCancelMenu.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCancelMenu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCancelMenu.Image = Nothing
        Me.cmdCancelMenu.Location = New System.Drawing.Point(3, 73)
        Me.cmdCancelMenu.Name = "cmdCancelMenu"
        Me.cmdCancelMenu.Size = New System.Drawing.Size(384, 64)
        Me.cmdCancelMenu.StretchToFit = True
        Me.cmdCancelMenu.TabIndex = 1
        Me.cmdCancelMenu.Text = "No, I do not want to save the changes I’ve made"
        '
        'cmdSaveMenu
        '
        Me.cmdSaveMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSaveMenu.BackColor = System.Drawing.Color.White
        Me.cmdSaveMenu.ClickImage = Nothing
        Me.cmdSaveMenu.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdSaveMenu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdSaveMenu.Image = Nothing
        Me.cmdSaveMenu.Location = New System.Drawing.Point(3, 3)
        Me.cmdSaveMenu.Name = "cmdSaveMenu"
        Me.cmdSaveMenu.Size = New System.Drawing.Size(384, 64)
        Me.cmdSaveMenu.StretchToFit = True
        Me.cmdSaveMenu.TabIndex = 0
        Me.cmdSaveMenu.Text = "Yes, I want to save the changes I’ve made"
        '
        'MenuSaveExit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdCancelMenu)
        Me.Controls.Add(Me.cmdSaveMenu)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MenuSaveExit"
        Me.Size = New System.Drawing.Size(390, 149)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCancelMenu As TorreTo.Shell.CommandButton
    Friend WithEvents cmdSaveMenu As TorreTo.Shell.CommandButton

End Class
