<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class SiteGroupSelectAction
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
        Me.linkWhatAreSiteGroups = New System.Windows.Forms.LinkLabel()
        Me.cmdManageSiteGroup = New TorreTo.Shell.CommandButton()
        Me.cmdAddSiteGroup = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'linkWhatAreSiteGroups
        '
        Me.linkWhatAreSiteGroups.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkWhatAreSiteGroups.Location = New System.Drawing.Point(0, 140)
        Me.linkWhatAreSiteGroups.Name = "linkWhatAreSiteGroups"
        Me.linkWhatAreSiteGroups.Size = New System.Drawing.Size(467, 15)
        Me.linkWhatAreSiteGroups.TabIndex = 2
        Me.linkWhatAreSiteGroups.TabStop = True
        Me.linkWhatAreSiteGroups.Text = "What are site groups?"
        Me.linkWhatAreSiteGroups.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdManageSiteGroup
        '
        Me.cmdManageSiteGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdManageSiteGroup.BackColor = System.Drawing.Color.White
        Me.cmdManageSiteGroup.ClickImage = Nothing
        Me.cmdManageSiteGroup.Description = "Change the settings of a site group. Turn a site group on or off."
        Me.cmdManageSiteGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageSiteGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageSiteGroup.Image = Nothing
        Me.cmdManageSiteGroup.Location = New System.Drawing.Point(3, 73)
        Me.cmdManageSiteGroup.Name = "cmdManageSiteGroup"
        Me.cmdManageSiteGroup.Size = New System.Drawing.Size(461, 64)
        Me.cmdManageSiteGroup.StretchToFit = True
        Me.cmdManageSiteGroup.TabIndex = 1
        Me.cmdManageSiteGroup.Text = "Manage a site group"
        '
        'cmdAddSiteGroup
        '
        Me.cmdAddSiteGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddSiteGroup.BackColor = System.Drawing.Color.White
        Me.cmdAddSiteGroup.ClickImage = Nothing
        Me.cmdAddSiteGroup.Description = "Create and set up a new site group."
        Me.cmdAddSiteGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddSiteGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddSiteGroup.Image = Nothing
        Me.cmdAddSiteGroup.Location = New System.Drawing.Point(3, 3)
        Me.cmdAddSiteGroup.Name = "cmdAddSiteGroup"
        Me.cmdAddSiteGroup.Size = New System.Drawing.Size(461, 64)
        Me.cmdAddSiteGroup.StretchToFit = True
        Me.cmdAddSiteGroup.TabIndex = 0
        Me.cmdAddSiteGroup.Text = "Add a site group"
        '
        'SiteGroupSelectAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.linkWhatAreSiteGroups)
        Me.Controls.Add(Me.cmdManageSiteGroup)
        Me.Controls.Add(Me.cmdAddSiteGroup)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "SiteGroupSelectAction"
        Me.Size = New System.Drawing.Size(467, 155)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents linkWhatAreSiteGroups As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdManageSiteGroup As TorreTo.Shell.CommandButton
    Friend WithEvents cmdAddSiteGroup As TorreTo.Shell.CommandButton
End Class
