<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class SiteSelectCreateAction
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
        Me.lnkHelpText = New System.Windows.Forms.LinkLabel()
        Me.cmdCreateBlankSite = New TorreTo.Shell.CommandButton()
        Me.cmdCopyExistingSite = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'lnkHelpText
        '
        Me.lnkHelpText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpText.Location = New System.Drawing.Point(0, 176)
        Me.lnkHelpText.Name = "lnkHelpText"
        Me.lnkHelpText.Size = New System.Drawing.Size(467, 15)
        Me.lnkHelpText.TabIndex = 2
        Me.lnkHelpText.TabStop = True
        Me.lnkHelpText.Text = "What should I do?"
        Me.lnkHelpText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdCreateBlankSite
        '
        Me.cmdCreateBlankSite.BackColor = System.Drawing.Color.White
        Me.cmdCreateBlankSite.ClickImage = Nothing
        Me.cmdCreateBlankSite.Description = "Name and describe the site. Set up all site settings."
        Me.cmdCreateBlankSite.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCreateBlankSite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCreateBlankSite.Image = Nothing
        Me.cmdCreateBlankSite.Location = New System.Drawing.Point(3, 3)
        Me.cmdCreateBlankSite.Name = "cmdCreateBlankSite"
        Me.cmdCreateBlankSite.Size = New System.Drawing.Size(461, 64)
        Me.cmdCreateBlankSite.StretchToFit = True
        Me.cmdCreateBlankSite.TabIndex = 0
        Me.cmdCreateBlankSite.Text = "Create a blank site, I want to build it from scratch"
        '
        'cmdCopyExistingSite
        '
        Me.cmdCopyExistingSite.BackColor = System.Drawing.Color.White
        Me.cmdCopyExistingSite.ClickImage = Nothing
        Me.cmdCopyExistingSite.Description = "Select an existing site and create a copy. <br>Make necessary changes to the new" & _
    " site and save it."
        Me.cmdCopyExistingSite.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCopyExistingSite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCopyExistingSite.Image = Nothing
        Me.cmdCopyExistingSite.Location = New System.Drawing.Point(3, 73)
        Me.cmdCopyExistingSite.Name = "cmdCopyExistingSite"
        Me.cmdCopyExistingSite.Size = New System.Drawing.Size(461, 64)
        Me.cmdCopyExistingSite.StretchToFit = True
        Me.cmdCopyExistingSite.TabIndex = 1
        Me.cmdCopyExistingSite.Text = "Copy from an existing site and let me modify it"
        '
        'SiteSelectCreateAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdCopyExistingSite)
        Me.Controls.Add(Me.cmdCreateBlankSite)
        Me.Controls.Add(Me.lnkHelpText)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "SiteSelectCreateAction"
        Me.Size = New System.Drawing.Size(467, 191)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkHelpText As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdCreateBlankSite As TorreTo.Shell.CommandButton
    Friend WithEvents cmdCopyExistingSite As TorreTo.Shell.CommandButton

End Class
