<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class SiteGroupSelectCreateAction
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
        Me.linkWhatShouldIDo = New System.Windows.Forms.LinkLabel()
        Me.cmdCopyFromExisting = New TorreTo.Shell.CommandButton()
        Me.cmdCreateBlankSiteGroup = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'linkWhatShouldIDo
        '
        Me.linkWhatShouldIDo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkWhatShouldIDo.Location = New System.Drawing.Point(0, 147)
        Me.linkWhatShouldIDo.Name = "linkWhatShouldIDo"
        Me.linkWhatShouldIDo.Size = New System.Drawing.Size(467, 15)
        Me.linkWhatShouldIDo.TabIndex = 2
        Me.linkWhatShouldIDo.TabStop = True
        Me.linkWhatShouldIDo.Text = "What should I do?"
        Me.linkWhatShouldIDo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdCopyFromExisting
        '
        Me.cmdCopyFromExisting.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopyFromExisting.BackColor = System.Drawing.Color.White
        Me.cmdCopyFromExisting.ClickImage = Nothing
        Me.cmdCopyFromExisting.Description = "Select an existing site group and create a copy. <br>Make necessary changes to th" & _
            "e new site group and save it."
        Me.cmdCopyFromExisting.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCopyFromExisting.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCopyFromExisting.Image = Nothing
        Me.cmdCopyFromExisting.Location = New System.Drawing.Point(3, 72)
        Me.cmdCopyFromExisting.Name = "cmdCopyFromExisting"
        Me.cmdCopyFromExisting.Size = New System.Drawing.Size(461, 64)
        Me.cmdCopyFromExisting.TabIndex = 1
        Me.cmdCopyFromExisting.Text = "Copy from an existing site group and let me modify it."
        '
        'cmdCreateBlankSiteGroup
        '
        Me.cmdCreateBlankSiteGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCreateBlankSiteGroup.BackColor = System.Drawing.Color.White
        Me.cmdCreateBlankSiteGroup.ClickImage = Nothing
        Me.cmdCreateBlankSiteGroup.Description = "Name and describe the site group. Set up all site group settings."
        Me.cmdCreateBlankSiteGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCreateBlankSiteGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCreateBlankSiteGroup.Image = Nothing
        Me.cmdCreateBlankSiteGroup.Location = New System.Drawing.Point(3, 3)
        Me.cmdCreateBlankSiteGroup.Name = "cmdCreateBlankSiteGroup"
        Me.cmdCreateBlankSiteGroup.Size = New System.Drawing.Size(461, 64)
        Me.cmdCreateBlankSiteGroup.StretchToFit = True
        Me.cmdCreateBlankSiteGroup.TabIndex = 0
        Me.cmdCreateBlankSiteGroup.Text = "Create a blank site group, I want to build it from scratch"
        '
        'SiteGroupSelectCreateAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.linkWhatShouldIDo)
        Me.Controls.Add(Me.cmdCopyFromExisting)
        Me.Controls.Add(Me.cmdCreateBlankSiteGroup)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "SiteGroupSelectCreateAction"
        Me.Size = New System.Drawing.Size(467, 162)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents linkWhatShouldIDo As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdCopyFromExisting As TorreTo.Shell.CommandButton
    Friend WithEvents cmdCreateBlankSiteGroup As TorreTo.Shell.CommandButton
End Class
