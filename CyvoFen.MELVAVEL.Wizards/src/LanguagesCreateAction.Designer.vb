<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LanguagesCreateAction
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
    Me.cmdCopyExistingLanguage = New TorreTo.Shell.CommandButton()
    Me.cmdCreateBlankLanguage = New TorreTo.Shell.CommandButton()
    Me.SuspendLayout()
    '
    'cmdCopyExistingLanguage
    '
    Me.cmdCopyExistingLanguage.BackColor = System.Drawing.Color.White
    Me.cmdCopyExistingLanguage.ClickImage = Nothing
    Me.cmdCopyExistingLanguage.Description = "Select an existing language tier and create a copy. Make necessary changes <br>to " & _
        "the new language tier and save it."
    Me.cmdCopyExistingLanguage.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.cmdCopyExistingLanguage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
    Me.cmdCopyExistingLanguage.Image = Nothing
    Me.cmdCopyExistingLanguage.Location = New System.Drawing.Point(3, 73)
    Me.cmdCopyExistingLanguage.Name = "cmdCopyExistingLanguage"
    Me.cmdCopyExistingLanguage.Size = New System.Drawing.Size(420, 64)
    Me.cmdCopyExistingLanguage.StretchToFit = True
    Me.cmdCopyExistingLanguage.TabIndex = 1
    Me.cmdCopyExistingLanguage.Text = "Copy from an existing language tier and let me modify it"
    '
    'cmdCreateBlankLanguage
    '
    Me.cmdCreateBlankLanguage.BackColor = System.Drawing.Color.White
    Me.cmdCreateBlankLanguage.ClickImage = Nothing
    Me.cmdCreateBlankLanguage.Description = "Name and describe the language tier. Set up all language tier settings."
    Me.cmdCreateBlankLanguage.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.cmdCreateBlankLanguage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
    Me.cmdCreateBlankLanguage.Image = Nothing
    Me.cmdCreateBlankLanguage.Location = New System.Drawing.Point(3, 3)
    Me.cmdCreateBlankLanguage.Name = "cmdCreateBlankLanguage"
    Me.cmdCreateBlankLanguage.Size = New System.Drawing.Size(420, 64)
    Me.cmdCreateBlankLanguage.StretchToFit = True
    Me.cmdCreateBlankLanguage.TabIndex = 0
    Me.cmdCreateBlankLanguage.Text = "Create a blank language tier, I want to build it from scratch"
    '
    'LanguagesCreateAction
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.Transparent
    Me.Controls.Add(Me.cmdCopyExistingLanguage)
    Me.Controls.Add(Me.cmdCreateBlankLanguage)
    Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
    Me.Margin = New System.Windows.Forms.Padding(0)
    Me.Name = "LanguagesCreateAction"
    Me.Size = New System.Drawing.Size(426, 153)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents cmdCopyExistingLanguage As TorreTo.Shell.CommandButton
  Friend WithEvents cmdCreateBlankLanguage As TorreTo.Shell.CommandButton

End Class
