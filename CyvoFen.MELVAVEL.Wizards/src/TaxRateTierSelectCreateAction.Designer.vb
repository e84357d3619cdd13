<System.ComponentModel.ToolboxItem(False)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaxRateTierSelectCreateAction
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
        Me.cmdCreateBlankTaxRateTier = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'linkWhatShouldIDo
        '
        Me.linkWhatShouldIDo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkWhatShouldIDo.Location = New System.Drawing.Point(0, 148)
        Me.linkWhatShouldIDo.Name = "linkWhatShouldIDo"
        Me.linkWhatShouldIDo.Size = New System.Drawing.Size(383, 15)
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
        Me.cmdCopyFromExisting.Description = "Select an existing tax rate tier and create a copy. Make necessary changes to the" & _
            " new tax rate tier and save it."
        Me.cmdCopyFromExisting.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCopyFromExisting.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCopyFromExisting.Image = Nothing
        Me.cmdCopyFromExisting.Location = New System.Drawing.Point(3, 73)
        Me.cmdCopyFromExisting.Name = "cmdCopyFromExisting"
        Me.cmdCopyFromExisting.Size = New System.Drawing.Size(377, 64)
        Me.cmdCopyFromExisting.TabIndex = 1
        Me.cmdCopyFromExisting.Text = "Copy from an existing tax rate tier and let me modify it"
        '
        'cmdCreateBlankTaxRateTier
        '
        Me.cmdCreateBlankTaxRateTier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCreateBlankTaxRateTier.BackColor = System.Drawing.Color.White
        Me.cmdCreateBlankTaxRateTier.ClickImage = Nothing
        Me.cmdCreateBlankTaxRateTier.Description = "Name and describe the tax rate tier.  Set up all tax rate tier settings."
        Me.cmdCreateBlankTaxRateTier.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdCreateBlankTaxRateTier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdCreateBlankTaxRateTier.Image = Nothing
        Me.cmdCreateBlankTaxRateTier.Location = New System.Drawing.Point(3, 3)
        Me.cmdCreateBlankTaxRateTier.Name = "cmdCreateBlankTaxRateTier"
        Me.cmdCreateBlankTaxRateTier.Size = New System.Drawing.Size(377, 64)
        Me.cmdCreateBlankTaxRateTier.StretchToFit = True
        Me.cmdCreateBlankTaxRateTier.TabIndex = 0
        Me.cmdCreateBlankTaxRateTier.Text = "Create a blank tax rate tier, I want to build it from scratch"
        '
        'TaxRateTierSelectCreateAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.linkWhatShouldIDo)
        Me.Controls.Add(Me.cmdCopyFromExisting)
        Me.Controls.Add(Me.cmdCreateBlankTaxRateTier)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "TaxRateTierSelectCreateAction"
        Me.Size = New System.Drawing.Size(383, 163)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents linkWhatShouldIDo As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdCopyFromExisting As TorreTo.Shell.CommandButton
    Friend WithEvents cmdCreateBlankTaxRateTier As TorreTo.Shell.CommandButton
End Class
