<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class DiscountTierSelectAction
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
        Me.linkWhatAreShiftTiers = New System.Windows.Forms.LinkLabel()
        Me.cmdManageDiscountTier = New TorreTo.Shell.CommandButton()
        Me.cmdAddConceptTier = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'linkWhatAreShiftTiers
        '
        Me.linkWhatAreShiftTiers.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkWhatAreShiftTiers.Location = New System.Drawing.Point(0, 166)
        Me.linkWhatAreShiftTiers.Name = "linkWhatAreShiftTiers"
        Me.linkWhatAreShiftTiers.Size = New System.Drawing.Size(386, 15)
        Me.linkWhatAreShiftTiers.TabIndex = 2
        Me.linkWhatAreShiftTiers.TabStop = True
        Me.linkWhatAreShiftTiers.Text = "What are discount tiers?"
        Me.linkWhatAreShiftTiers.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdManageDiscountTier
        '
        Me.cmdManageDiscountTier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdManageDiscountTier.BackColor = System.Drawing.Color.White
        Me.cmdManageDiscountTier.ClickImage = Nothing
        Me.cmdManageDiscountTier.Description = "Change the settings of a discount tier. Turn a discount tier on or off."
        Me.cmdManageDiscountTier.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageDiscountTier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageDiscountTier.Image = Nothing
        Me.cmdManageDiscountTier.Location = New System.Drawing.Point(3, 73)
        Me.cmdManageDiscountTier.Name = "cmdManageDiscountTier"
        Me.cmdManageDiscountTier.Size = New System.Drawing.Size(380, 64)
        Me.cmdManageDiscountTier.StretchToFit = True
        Me.cmdManageDiscountTier.TabIndex = 1
        Me.cmdManageDiscountTier.Text = "Manage a discount tier"
        '
        'cmdAddConceptTier
        '
        Me.cmdAddConceptTier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddConceptTier.BackColor = System.Drawing.Color.White
        Me.cmdAddConceptTier.ClickImage = Nothing
        Me.cmdAddConceptTier.Description = "Create and set up a new discount tier."
        Me.cmdAddConceptTier.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddConceptTier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddConceptTier.Image = Nothing
        Me.cmdAddConceptTier.Location = New System.Drawing.Point(3, 3)
        Me.cmdAddConceptTier.Name = "cmdAddConceptTier"
        Me.cmdAddConceptTier.Size = New System.Drawing.Size(380, 64)
        Me.cmdAddConceptTier.StretchToFit = True
        Me.cmdAddConceptTier.TabIndex = 0
        Me.cmdAddConceptTier.Text = "Add a discount tier"
        '
        'DiscountTierSelectAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.linkWhatAreShiftTiers)
        Me.Controls.Add(Me.cmdManageDiscountTier)
        Me.Controls.Add(Me.cmdAddConceptTier)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "DiscountTierSelectAction"
        Me.Size = New System.Drawing.Size(386, 181)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents linkWhatAreShiftTiers As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdManageDiscountTier As TorreTo.Shell.CommandButton
    Friend WithEvents cmdAddConceptTier As TorreTo.Shell.CommandButton

End Class
