<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonSelectCreateAction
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
        Me.cmdCopyExistingButton = New TorreTo.Shell.CommandButton()
        Me.cmdCreateButtonFromScratch = New TorreTo.Shell.CommandButton()
        Me.lnkHelpText = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'cmdCopyExistingButton
        '
        Me.cmdCopyExistingButton.BackColor = System.Drawing.Color.White
        Me.cmdCopyExistingButton.ClickImage = Nothing
        Me.cmdCopyExistingButton.Description = "Select an existing button and create a copy. Make necessary changes to <br>the new" & _
    " button and save it."
        Me.cmdCopyExistingButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCopyExistingButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCopyExistingButton.Image = Nothing
        Me.cmdCopyExistingButton.Location = New System.Drawing.Point(3, 73)
        Me.cmdCopyExistingButton.Name = "cmdCopyExistingButton"
        Me.cmdCopyExistingButton.Size = New System.Drawing.Size(395, 64)
        Me.cmdCopyExistingButton.StretchToFit = True
        Me.cmdCopyExistingButton.TabIndex = 1
        Me.cmdCopyExistingButton.Text = "Copy from an existing button and let me modify it"
        '
        'cmdCreateButtonFromScratch
        '
        Me.cmdCreateButtonFromScratch.BackColor = System.Drawing.Color.White
        Me.cmdCreateButtonFromScratch.ClickImage = Nothing
        Me.cmdCreateButtonFromScratch.Description = "Name and describe the button(s). Set up all button(s) settings."
        Me.cmdCreateButtonFromScratch.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCreateButtonFromScratch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCreateButtonFromScratch.Image = Nothing
        Me.cmdCreateButtonFromScratch.Location = New System.Drawing.Point(3, 3)
        Me.cmdCreateButtonFromScratch.Name = "cmdCreateButtonFromScratch"
        Me.cmdCreateButtonFromScratch.Size = New System.Drawing.Size(395, 64)
        Me.cmdCreateButtonFromScratch.StretchToFit = True
        Me.cmdCreateButtonFromScratch.TabIndex = 0
        Me.cmdCreateButtonFromScratch.Text = "Create a blank button(s), I want to build it from scratch"
        '
        'lnkHelpText
        '
        Me.lnkHelpText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpText.Location = New System.Drawing.Point(0, 158)
        Me.lnkHelpText.Name = "lnkHelpText"
        Me.lnkHelpText.Size = New System.Drawing.Size(401, 15)
        Me.lnkHelpText.TabIndex = 2
        Me.lnkHelpText.TabStop = True
        Me.lnkHelpText.Text = "What should I do?"
        Me.lnkHelpText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonSelectCreateAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdCopyExistingButton)
        Me.Controls.Add(Me.cmdCreateButtonFromScratch)
        Me.Controls.Add(Me.lnkHelpText)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonSelectCreateAction"
        Me.Size = New System.Drawing.Size(401, 173)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCopyExistingButton As TorreTo.Shell.CommandButton
    Friend WithEvents cmdCreateButtonFromScratch As TorreTo.Shell.CommandButton
    Friend WithEvents lnkHelpText As System.Windows.Forms.LinkLabel
End Class
