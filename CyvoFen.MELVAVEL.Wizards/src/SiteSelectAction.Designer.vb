<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class SiteSelectAction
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
        Me.cmdAddSite = New TorreTo.Shell.CommandButton()
        Me.cmdManageSite = New TorreTo.Shell.CommandButton()
        Me.lnkHelpText = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'cmdAddSite
        '
        Me.cmdAddSite.BackColor = System.Drawing.Color.White
        Me.cmdAddSite.ClickImage = Nothing
        Me.cmdAddSite.Description = "Create and set up a new site."
        Me.cmdAddSite.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddSite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddSite.Image = Nothing
        Me.cmdAddSite.Location = New System.Drawing.Point(3, 3)
        Me.cmdAddSite.Name = "cmdAddSite"
        Me.cmdAddSite.Size = New System.Drawing.Size(461, 64)
        Me.cmdAddSite.StretchToFit = True
        Me.cmdAddSite.TabIndex = 0
        Me.cmdAddSite.Text = "Add a site"
        '
        'cmdManageSite
        '
        Me.cmdManageSite.BackColor = System.Drawing.Color.White
        Me.cmdManageSite.ClickImage = Nothing
        Me.cmdManageSite.Description = "Change the settings of a site. Turn a site on or off."
        Me.cmdManageSite.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageSite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageSite.Image = Nothing
        Me.cmdManageSite.Location = New System.Drawing.Point(3, 73)
        Me.cmdManageSite.Name = "cmdManageSite"
        Me.cmdManageSite.Size = New System.Drawing.Size(461, 64)
        Me.cmdManageSite.StretchToFit = True
        Me.cmdManageSite.TabIndex = 1
        Me.cmdManageSite.Text = "Manage a site"
        '
        'lnkHelpText
        '
        Me.lnkHelpText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpText.Location = New System.Drawing.Point(0, 151)
        Me.lnkHelpText.Name = "lnkHelpText"
        Me.lnkHelpText.Size = New System.Drawing.Size(467, 15)
        Me.lnkHelpText.TabIndex = 2
        Me.lnkHelpText.TabStop = True
        Me.lnkHelpText.Text = "What are sites?"
        Me.lnkHelpText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SiteSelectAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lnkHelpText)
        Me.Controls.Add(Me.cmdManageSite)
        Me.Controls.Add(Me.cmdAddSite)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "SiteSelectAction"
        Me.Size = New System.Drawing.Size(467, 166)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdAddSite As TorreTo.Shell.CommandButton
    Friend WithEvents cmdManageSite As TorreTo.Shell.CommandButton
    Friend WithEvents lnkHelpText As System.Windows.Forms.LinkLabel

End Class
