<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class SiteEnterRelatedObjects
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
    Friend WithEvents shiftTier As CyvoFen.MELVAVEL.Wizards.NamedObjectDropdown

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkHelpText = New System.Windows.Forms.LinkLabel
        Me.languageSelect = New CyvoFen.MELVAVEL.Wizards.NamedObjectDropdown
        Me.discountTier = New CyvoFen.MELVAVEL.Wizards.NamedObjectDropdown
        Me.taxTier = New CyvoFen.MELVAVEL.Wizards.NamedObjectDropdown
        Me.shiftTier = New CyvoFen.MELVAVEL.Wizards.NamedObjectDropdown
        Me.taxRateTier = New CyvoFen.MELVAVEL.Wizards.NamedObjectDropdown
        Me.SuspendLayout()
        '
        'lnkHelpText
        '
        Me.lnkHelpText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpText.Location = New System.Drawing.Point(0, 285)
        Me.lnkHelpText.Name = "lnkHelpText"
        Me.lnkHelpText.Size = New System.Drawing.Size(581, 15)
        Me.lnkHelpText.TabIndex = 6
        Me.lnkHelpText.TabStop = True
        Me.lnkHelpText.Text = "What are tiers?"
        Me.lnkHelpText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'languageSelect
        '
        Me.languageSelect.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.languageSelect.BackColor = System.Drawing.Color.Transparent
        Me.languageSelect.DataObjects = Nothing
        Me.languageSelect.Image = Nothing
        Me.languageSelect.Location = New System.Drawing.Point(3, 187)
        Me.languageSelect.Name = "languageSelect"
        Me.languageSelect.SelectedObject = Nothing
        Me.languageSelect.Size = New System.Drawing.Size(575, 40)
        Me.languageSelect.TabIndex = 5
        Me.languageSelect.Title = "Select Language"
        '
        'discountTier
        '
        Me.discountTier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.discountTier.BackColor = System.Drawing.Color.Transparent
        Me.discountTier.DataObjects = Nothing
        Me.discountTier.Image = Nothing
        Me.discountTier.Location = New System.Drawing.Point(3, 141)
        Me.discountTier.Name = "discountTier"
        Me.discountTier.SelectedObject = Nothing
        Me.discountTier.Size = New System.Drawing.Size(575, 40)
        Me.discountTier.TabIndex = 4
        Me.discountTier.Title = "Select Discount Tier"
        '
        'taxTier
        '
        Me.taxTier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.taxTier.BackColor = System.Drawing.Color.Transparent
        Me.taxTier.DataObjects = Nothing
        Me.taxTier.Image = Nothing
        Me.taxTier.Location = New System.Drawing.Point(3, 49)
        Me.taxTier.Name = "taxTier"
        Me.taxTier.SelectedObject = Nothing
        Me.taxTier.Size = New System.Drawing.Size(575, 40)
        Me.taxTier.TabIndex = 2
        Me.taxTier.Title = "Select Tax Tier"
        '
        'shiftTier
        '
        Me.shiftTier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.shiftTier.BackColor = System.Drawing.Color.Transparent
        Me.shiftTier.DataObjects = Nothing
        Me.shiftTier.Image = Nothing
        Me.shiftTier.Location = New System.Drawing.Point(3, 3)
        Me.shiftTier.Name = "shiftTier"
        Me.shiftTier.SelectedObject = Nothing
        Me.shiftTier.Size = New System.Drawing.Size(575, 40)
        Me.shiftTier.TabIndex = 1
        Me.shiftTier.Title = "Select Shift Tier"
        '
        'taxRateTier
        '
        Me.taxRateTier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.taxRateTier.BackColor = System.Drawing.Color.Transparent
        Me.taxRateTier.DataObjects = Nothing
        Me.taxRateTier.Image = Nothing
        Me.taxRateTier.Location = New System.Drawing.Point(3, 95)
        Me.taxRateTier.Name = "taxRateTier"
        Me.taxRateTier.SelectedObject = Nothing
        Me.taxRateTier.Size = New System.Drawing.Size(575, 40)
        Me.taxRateTier.TabIndex = 7
        Me.taxRateTier.Title = "Select Tax Rate Tier"
        '
        'SiteEnterRelatedObjects
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.taxRateTier)
        Me.Controls.Add(Me.lnkHelpText)
        Me.Controls.Add(Me.languageSelect)
        Me.Controls.Add(Me.discountTier)
        Me.Controls.Add(Me.taxTier)
        Me.Controls.Add(Me.shiftTier)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "SiteEnterRelatedObjects"
        Me.Size = New System.Drawing.Size(581, 300)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents taxTier As CyvoFen.MELVAVEL.Wizards.NamedObjectDropdown
    Friend WithEvents discountTier As CyvoFen.MELVAVEL.Wizards.NamedObjectDropdown
    Friend WithEvents languageSelect As CyvoFen.MELVAVEL.Wizards.NamedObjectDropdown
    Friend WithEvents lnkHelpText As System.Windows.Forms.LinkLabel
    Friend WithEvents taxRateTier As CyvoFen.MELVAVEL.Wizards.NamedObjectDropdown

End Class
