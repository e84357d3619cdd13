<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProjectSelectCreateAction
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
        Me.cmdCopyExistingGroup = New TorreTo.Shell.CommandButton()
        Me.cmdCreateBlankGroup = New TorreTo.Shell.CommandButton()
        Me.lnkHelpText = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'cmdCopyExistingGroup
        '
        Me.cmdCopyExistingGroup.BackColor = System.Drawing.Color.White
        Me.cmdCopyExistingGroup.ClickImage = Nothing
        Me.cmdCopyExistingGroup.Description = "Select an existing project and create a copy.<br>Make necessary changes to the new" & _
            " project and save it."
        Me.cmdCopyExistingGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCopyExistingGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCopyExistingGroup.Image = Nothing
        Me.cmdCopyExistingGroup.Location = New System.Drawing.Point(3, 73)
        Me.cmdCopyExistingGroup.Name = "cmdCopyExistingGroup"
        Me.cmdCopyExistingGroup.Size = New System.Drawing.Size(452, 64)
        Me.cmdCopyExistingGroup.StretchToFit = True
        Me.cmdCopyExistingGroup.TabIndex = 1
        Me.cmdCopyExistingGroup.Text = "Copy from an existing project and let me modify it"
        '
        'cmdCreateBlankGroup
        '
        Me.cmdCreateBlankGroup.BackColor = System.Drawing.Color.White
        Me.cmdCreateBlankGroup.ClickImage = Nothing
        Me.cmdCreateBlankGroup.Description = "Name and describe the project.<br>Set up project settings."
        Me.cmdCreateBlankGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCreateBlankGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCreateBlankGroup.Image = Nothing
        Me.cmdCreateBlankGroup.Location = New System.Drawing.Point(3, 3)
        Me.cmdCreateBlankGroup.Name = "cmdCreateBlankGroup"
        Me.cmdCreateBlankGroup.Size = New System.Drawing.Size(452, 64)
        Me.cmdCreateBlankGroup.StretchToFit = True
        Me.cmdCreateBlankGroup.TabIndex = 0
        Me.cmdCreateBlankGroup.Text = "Create a blank project, I want to build it from scratch"
        '
        'lnkHelpText
        '
        Me.lnkHelpText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpText.Location = New System.Drawing.Point(0, 155)
        Me.lnkHelpText.Name = "lnkHelpText"
        Me.lnkHelpText.Size = New System.Drawing.Size(458, 15)
        Me.lnkHelpText.TabIndex = 2
        Me.lnkHelpText.TabStop = True
        Me.lnkHelpText.Text = "What should I do?"
        Me.lnkHelpText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProjectSelectCreateAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdCopyExistingGroup)
        Me.Controls.Add(Me.cmdCreateBlankGroup)
        Me.Controls.Add(Me.lnkHelpText)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ProjectSelectCreateAction"
        Me.Size = New System.Drawing.Size(458, 170)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCopyExistingGroup As TorreTo.Shell.CommandButton
    Friend WithEvents cmdCreateBlankGroup As TorreTo.Shell.CommandButton
    Friend WithEvents lnkHelpText As System.Windows.Forms.LinkLabel

End Class
