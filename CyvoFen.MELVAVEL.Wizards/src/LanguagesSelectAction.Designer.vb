<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LanguagesSelectAction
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
        Me.cmdManageLanguage = New TorreTo.Shell.CommandButton
        Me.cmdAddLanguage = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdManageLanguage
        '
        Me.cmdManageLanguage.BackColor = System.Drawing.Color.White
        Me.cmdManageLanguage.ClickImage = Nothing
        Me.cmdManageLanguage.Description = "Change the settings of a language tier. Turn a language tier on or off."
        Me.cmdManageLanguage.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageLanguage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageLanguage.Image = Nothing
        Me.cmdManageLanguage.Location = New System.Drawing.Point(3, 73)
        Me.cmdManageLanguage.Name = "cmdManageLanguage"
        Me.cmdManageLanguage.Size = New System.Drawing.Size(401, 64)
        Me.cmdManageLanguage.StretchToFit = True
        Me.cmdManageLanguage.TabIndex = 1
        Me.cmdManageLanguage.Text = "Manage a language tier"
        '
        'cmdAddLanguage
        '
        Me.cmdAddLanguage.BackColor = System.Drawing.Color.White
        Me.cmdAddLanguage.ClickImage = Nothing
        Me.cmdAddLanguage.Description = "Create and set up a new language tier."
        Me.cmdAddLanguage.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddLanguage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddLanguage.Image = Nothing
        Me.cmdAddLanguage.Location = New System.Drawing.Point(3, 3)
        Me.cmdAddLanguage.Name = "cmdAddLanguage"
        Me.cmdAddLanguage.Size = New System.Drawing.Size(401, 64)
        Me.cmdAddLanguage.StretchToFit = True
        Me.cmdAddLanguage.TabIndex = 0
        Me.cmdAddLanguage.Text = "Add a language tier"
        '
        'LanguagesSelectAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdManageLanguage)
        Me.Controls.Add(Me.cmdAddLanguage)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "LanguagesSelectAction"
        Me.Size = New System.Drawing.Size(407, 146)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdManageLanguage As TorreTo.Shell.CommandButton
    Friend WithEvents cmdAddLanguage As TorreTo.Shell.CommandButton
End Class
