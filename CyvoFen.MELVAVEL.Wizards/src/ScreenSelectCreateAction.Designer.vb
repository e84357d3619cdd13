<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class ScreenSelectCreateAction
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
        Me.cmdCopyExistingScreen = New TorreTo.Shell.CommandButton()
        Me.cmdCreateScreenFromScratch = New TorreTo.Shell.CommandButton()
        Me.lnkHelpText = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'cmdCopyExistingScreen
        '
        Me.cmdCopyExistingScreen.BackColor = System.Drawing.Color.White
        Me.cmdCopyExistingScreen.ClickImage = Nothing
        Me.cmdCopyExistingScreen.Description = "Select an existing order screen and create a copy.<br>Make necessary chan" & _
            "ges to the new order screen and save it."
        Me.cmdCopyExistingScreen.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCopyExistingScreen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCopyExistingScreen.Image = Nothing
        Me.cmdCopyExistingScreen.Location = New System.Drawing.Point(3, 73)
        Me.cmdCopyExistingScreen.Name = "cmdCopyExistingScreen"
        Me.cmdCopyExistingScreen.Size = New System.Drawing.Size(369, 64)
        Me.cmdCopyExistingScreen.StretchToFit = True
        Me.cmdCopyExistingScreen.TabIndex = 10
        Me.cmdCopyExistingScreen.Text = "Copy from an existing screen and let me modify it"
        '
        'cmdCreateScreenFromScratch
        '
        Me.cmdCreateScreenFromScratch.BackColor = System.Drawing.Color.White
        Me.cmdCreateScreenFromScratch.ClickImage = Nothing
        Me.cmdCreateScreenFromScratch.Description = "Name and describe the order screen.<br>Set up all order scre" & _
            "en settings."
        Me.cmdCreateScreenFromScratch.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCreateScreenFromScratch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCreateScreenFromScratch.Image = Nothing
        Me.cmdCreateScreenFromScratch.Location = New System.Drawing.Point(3, 3)
        Me.cmdCreateScreenFromScratch.Name = "cmdCreateScreenFromScratch"
        Me.cmdCreateScreenFromScratch.Size = New System.Drawing.Size(369, 64)
        Me.cmdCreateScreenFromScratch.StretchToFit = True
        Me.cmdCreateScreenFromScratch.TabIndex = 9
        Me.cmdCreateScreenFromScratch.Text = "Create a blank order screen, I want to build it from scratch."
        '
        'lnkHelpText
        '
        Me.lnkHelpText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpText.Location = New System.Drawing.Point(0, 154)
        Me.lnkHelpText.Name = "lnkHelpText"
        Me.lnkHelpText.Size = New System.Drawing.Size(375, 15)
        Me.lnkHelpText.TabIndex = 11
        Me.lnkHelpText.TabStop = True
        Me.lnkHelpText.Text = "What should I do?"
        Me.lnkHelpText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ScreenSelectCreateAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdCopyExistingScreen)
        Me.Controls.Add(Me.cmdCreateScreenFromScratch)
        Me.Controls.Add(Me.lnkHelpText)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ScreenSelectCreateAction"
        Me.Size = New System.Drawing.Size(375, 169)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCopyExistingScreen As TorreTo.Shell.CommandButton
    Friend WithEvents cmdCreateScreenFromScratch As TorreTo.Shell.CommandButton
    Friend WithEvents lnkHelpText As System.Windows.Forms.LinkLabel

End Class
