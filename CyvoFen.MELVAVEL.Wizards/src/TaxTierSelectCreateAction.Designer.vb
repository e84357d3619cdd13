<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class TaxTierSelectCreateAction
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
        Me.cmdCreateBlankTaxTier = New TorreTo.Shell.CommandButton()
        Me.cmdCopyFromExisting = New TorreTo.Shell.CommandButton()
        Me.linkWhatShouldIDo = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'cmdCreateBlankTaxTier
        '
        Me.cmdCreateBlankTaxTier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCreateBlankTaxTier.BackColor = System.Drawing.Color.White
        Me.cmdCreateBlankTaxTier.ClickImage = Nothing
        Me.cmdCreateBlankTaxTier.Description = "Start with a blank tax tier."
        Me.cmdCreateBlankTaxTier.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCreateBlankTaxTier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCreateBlankTaxTier.Image = Nothing
        Me.cmdCreateBlankTaxTier.Location = New System.Drawing.Point(3, 3)
        Me.cmdCreateBlankTaxTier.Name = "cmdCreateBlankTaxTier"
        Me.cmdCreateBlankTaxTier.Size = New System.Drawing.Size(380, 64)
        Me.cmdCreateBlankTaxTier.StretchToFit = True
        Me.cmdCreateBlankTaxTier.TabIndex = 0
        Me.cmdCreateBlankTaxTier.Text = "Create a new tax tier"
        '
        'cmdCopyFromExisting
        '
        Me.cmdCopyFromExisting.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopyFromExisting.BackColor = System.Drawing.Color.White
        Me.cmdCopyFromExisting.ClickImage = Nothing
        Me.cmdCopyFromExisting.Description = "Start with the settings of an existing tax tier."
        Me.cmdCopyFromExisting.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCopyFromExisting.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCopyFromExisting.Image = Nothing
        Me.cmdCopyFromExisting.Location = New System.Drawing.Point(3, 73)
        Me.cmdCopyFromExisting.Name = "cmdCopyFromExisting"
        Me.cmdCopyFromExisting.Size = New System.Drawing.Size(380, 64)
        Me.cmdCopyFromExisting.StretchToFit = True
        Me.cmdCopyFromExisting.TabIndex = 1
        Me.cmdCopyFromExisting.Text = "Copy an existing tax tier"
        '
        'linkWhatShouldIDo
        '
        Me.linkWhatShouldIDo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkWhatShouldIDo.TabStop = True
        Me.linkWhatShouldIDo.Name = "linkWhatShouldIDo"
        Me.linkWhatShouldIDo.Size = New System.Drawing.Size(380, 15)
        Me.linkWhatShouldIDo.TabIndex = 2
        Me.linkWhatShouldIDo.Text = "What should I do?"
        '
        'TaxTierSelectCreateAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.linkWhatShouldIDo)
        Me.Controls.Add(Me.cmdCopyFromExisting)
        Me.Controls.Add(Me.cmdCreateBlankTaxTier)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Size = New System.Drawing.Size(386, 181)
        Me.Name = "TaxTierSelectCreateAction"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCreateBlankTaxTier As TorreTo.Shell.CommandButton
    Friend WithEvents cmdCopyFromExisting As TorreTo.Shell.CommandButton
    Friend WithEvents linkWhatShouldIDo As System.Windows.Forms.LinkLabel

End Class
