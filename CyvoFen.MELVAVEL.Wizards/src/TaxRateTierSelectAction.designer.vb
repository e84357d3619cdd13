<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class TaxRateTierSelectAction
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
        Me.linkWhatAreShiftTiers = New System.Windows.Forms.LinkLabel()
        Me.cmdManageTaxRateTier = New TorreTo.Shell.CommandButton()
        Me.cmdAddTaxRateTier = New TorreTo.Shell.CommandButton()
        Me.cmdManageTaxRateTierSiteSubscriptions = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'linkWhatAreShiftTiers
        '
        Me.linkWhatAreShiftTiers.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkWhatAreShiftTiers.Location = New System.Drawing.Point(0, 223)
        Me.linkWhatAreShiftTiers.Name = "linkWhatAreShiftTiers"
        Me.linkWhatAreShiftTiers.Size = New System.Drawing.Size(409, 15)
        Me.linkWhatAreShiftTiers.TabIndex = 2
        Me.linkWhatAreShiftTiers.TabStop = True
        Me.linkWhatAreShiftTiers.Text = "What are tax rate tiers?"
        Me.linkWhatAreShiftTiers.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdManageTaxRateTier
        '
        Me.cmdManageTaxRateTier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdManageTaxRateTier.BackColor = System.Drawing.Color.White
        Me.cmdManageTaxRateTier.ClickImage = Nothing
        Me.cmdManageTaxRateTier.Description = "Change the settings of a tax rate tier.  Turn a tax rate tier on or off."
        Me.cmdManageTaxRateTier.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageTaxRateTier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageTaxRateTier.Image = Nothing
        Me.cmdManageTaxRateTier.Location = New System.Drawing.Point(3, 73)
        Me.cmdManageTaxRateTier.Name = "cmdManageTaxRateTier"
        Me.cmdManageTaxRateTier.Size = New System.Drawing.Size(403, 64)
        Me.cmdManageTaxRateTier.StretchToFit = True
        Me.cmdManageTaxRateTier.TabIndex = 1
        Me.cmdManageTaxRateTier.Text = "Manage a tax rate tier"
        '
        'cmdAddTaxRateTier
        '
        Me.cmdAddTaxRateTier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddTaxRateTier.BackColor = System.Drawing.Color.White
        Me.cmdAddTaxRateTier.ClickImage = Nothing
        Me.cmdAddTaxRateTier.Description = "Create and set up a new tax rate tier."
        Me.cmdAddTaxRateTier.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddTaxRateTier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddTaxRateTier.Image = Nothing
        Me.cmdAddTaxRateTier.Location = New System.Drawing.Point(3, 3)
        Me.cmdAddTaxRateTier.Name = "cmdAddTaxRateTier"
        Me.cmdAddTaxRateTier.Size = New System.Drawing.Size(403, 64)
        Me.cmdAddTaxRateTier.StretchToFit = True
        Me.cmdAddTaxRateTier.TabIndex = 0
        Me.cmdAddTaxRateTier.Text = "Add a tax rate tier"
        '
        'cmdManageTaxRateTierSiteSubscriptions
        '
        Me.cmdManageTaxRateTierSiteSubscriptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdManageTaxRateTierSiteSubscriptions.BackColor = System.Drawing.Color.White
        Me.cmdManageTaxRateTierSiteSubscriptions.ClickImage = Nothing
        Me.cmdManageTaxRateTierSiteSubscriptions.Description = "Change the settings of a tax rate tier.  Site Subscription."
        Me.cmdManageTaxRateTierSiteSubscriptions.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageTaxRateTierSiteSubscriptions.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageTaxRateTierSiteSubscriptions.Image = Nothing
        Me.cmdManageTaxRateTierSiteSubscriptions.Location = New System.Drawing.Point(3, 143)
        Me.cmdManageTaxRateTierSiteSubscriptions.Name = "cmdManageTaxRateTierSiteSubscriptions"
        Me.cmdManageTaxRateTierSiteSubscriptions.Size = New System.Drawing.Size(403, 64)
        Me.cmdManageTaxRateTierSiteSubscriptions.StretchToFit = True
        Me.cmdManageTaxRateTierSiteSubscriptions.TabIndex = 3
        Me.cmdManageTaxRateTierSiteSubscriptions.Text = "Manage a tax rate tier site subscription"
        '
        'TaxRateTierSelectAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdManageTaxRateTierSiteSubscriptions)
        Me.Controls.Add(Me.linkWhatAreShiftTiers)
        Me.Controls.Add(Me.cmdManageTaxRateTier)
        Me.Controls.Add(Me.cmdAddTaxRateTier)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "TaxRateTierSelectAction"
        Me.Size = New System.Drawing.Size(409, 238)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents linkWhatAreShiftTiers As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdManageTaxRateTier As TorreTo.Shell.CommandButton
    Friend WithEvents cmdAddTaxRateTier As TorreTo.Shell.CommandButton
    Friend WithEvents cmdManageTaxRateTierSiteSubscriptions As TorreTo.Shell.CommandButton
End Class
