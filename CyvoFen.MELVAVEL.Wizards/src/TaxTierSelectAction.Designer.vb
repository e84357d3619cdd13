<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class TaxTierSelectAction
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
        Me.cmdAddTaxTier = New TorreTo.Shell.CommandButton()
        Me.cmdManageTaxTier = New TorreTo.Shell.CommandButton()
        Me.linkWhatAreTaxTiers = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'cmdAddTaxTier
        '
        Me.cmdAddTaxTier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddTaxTier.BackColor = System.Drawing.Color.White
        Me.cmdAddTaxTier.ClickImage = Nothing
        Me.cmdAddTaxTier.Description = "Create and set up a new tax tier."
        Me.cmdAddTaxTier.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddTaxTier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddTaxTier.Image = Nothing
        Me.cmdAddTaxTier.Location = New System.Drawing.Point(3, 3)
        Me.cmdAddTaxTier.Name = "cmdAddTaxTier"
        Me.cmdAddTaxTier.Size = New System.Drawing.Size(380, 64)
        Me.cmdAddTaxTier.StretchToFit = True
        Me.cmdAddTaxTier.TabIndex = 0
        Me.cmdAddTaxTier.Text = "Add a tax tier"
        '
        'cmdManageTaxTier
        '
        Me.cmdManageTaxTier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdManageTaxTier.BackColor = System.Drawing.Color.White
        Me.cmdManageTaxTier.ClickImage = Nothing
        Me.cmdManageTaxTier.Description = "Change the settings of a tax tier. Turn a tax tier on or off."
        Me.cmdManageTaxTier.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageTaxTier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageTaxTier.Image = Nothing
        Me.cmdManageTaxTier.Location = New System.Drawing.Point(3, 73)
        Me.cmdManageTaxTier.Name = "cmdManageTaxTier"
        Me.cmdManageTaxTier.Size = New System.Drawing.Size(380, 64)
        Me.cmdManageTaxTier.StretchToFit = True
        Me.cmdManageTaxTier.TabIndex = 1
        Me.cmdManageTaxTier.Text = "Manage a tax tier"
        '
        'linkWhatAreTaxTiers
        '
        Me.linkWhatAreTaxTiers.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkWhatAreTaxTiers.TabStop = True
        Me.linkWhatAreTaxTiers.Name = "linkWhatAreTaxTiers"
        Me.linkWhatAreTaxTiers.Size = New System.Drawing.Size(380, 15)
        Me.linkWhatAreTaxTiers.TabIndex = 2
        Me.linkWhatAreTaxTiers.Text = "What are tax tiers?"
        '
        'TaxTierSelectAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.linkWhatAreTaxTiers)
        Me.Controls.Add(Me.cmdManageTaxTier)
        Me.Controls.Add(Me.cmdAddTaxTier)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Size = New System.Drawing.Size(386, 181)
        Me.Name = "TaxTierSelectAction"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdAddTaxTier As TorreTo.Shell.CommandButton
    Friend WithEvents cmdManageTaxTier As TorreTo.Shell.CommandButton
    Friend WithEvents linkWhatAreTaxTiers As System.Windows.Forms.LinkLabel

End Class
