<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ShiftTierSelectActions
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
        Me.cmdAddShiftTier = New TorreTo.Shell.CommandButton()
        Me.cmdManageShiftTier = New TorreTo.Shell.CommandButton()
        Me.linkWhatAreShiftTiers = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'cmdAddShiftTier
        '
        Me.cmdAddShiftTier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddShiftTier.BackColor = System.Drawing.Color.White
        Me.cmdAddShiftTier.ClickImage = Nothing
        Me.cmdAddShiftTier.Description = "Create and set up a new shift tier."
        Me.cmdAddShiftTier.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddShiftTier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddShiftTier.Image = Nothing
        Me.cmdAddShiftTier.Location = New System.Drawing.Point(3, 3)
        Me.cmdAddShiftTier.Name = "cmdAddShiftTier"
        Me.cmdAddShiftTier.Size = New System.Drawing.Size(380, 64)
        Me.cmdAddShiftTier.StretchToFit = True
        Me.cmdAddShiftTier.TabIndex = 0
        Me.cmdAddShiftTier.Text = "Add a shift tier"
        '
        'cmdManageShiftTier
        '
        Me.cmdManageShiftTier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdManageShiftTier.BackColor = System.Drawing.Color.White
        Me.cmdManageShiftTier.ClickImage = Nothing
        Me.cmdManageShiftTier.Description = "Change the settings of a shift tier. Turn a shift tier on or off."
        Me.cmdManageShiftTier.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManageShiftTier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageShiftTier.Image = Nothing
        Me.cmdManageShiftTier.Location = New System.Drawing.Point(3, 73)
        Me.cmdManageShiftTier.Name = "cmdManageShiftTier"
        Me.cmdManageShiftTier.Size = New System.Drawing.Size(380, 64)
        Me.cmdManageShiftTier.StretchToFit = True
        Me.cmdManageShiftTier.TabIndex = 1
        Me.cmdManageShiftTier.Text = "Manage a shift tier"
        '
        'linkWhatAreShiftTiers
        '
        Me.linkWhatAreShiftTiers.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkWhatAreShiftTiers.TabStop = True
        Me.linkWhatAreShiftTiers.Name = "linkWhatAreShiftTiers"
        Me.linkWhatAreShiftTiers.Size = New System.Drawing.Size(380, 15)
        Me.linkWhatAreShiftTiers.TabIndex = 2
        Me.linkWhatAreShiftTiers.Text = "What are shift tiers?"
        '
        'ShiftTierSelectActions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.linkWhatAreShiftTiers)
        Me.Controls.Add(Me.cmdManageShiftTier)
        Me.Controls.Add(Me.cmdAddShiftTier)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Size = New System.Drawing.Size(386, 181)
        Me.Name = "ShiftTierSelectActions"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdAddShiftTier As TorreTo.Shell.CommandButton
    Friend WithEvents cmdManageShiftTier As TorreTo.Shell.CommandButton
    Friend WithEvents linkWhatAreShiftTiers As System.Windows.Forms.LinkLabel

End Class
