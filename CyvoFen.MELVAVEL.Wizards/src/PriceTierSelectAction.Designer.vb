<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class PriceTierSelectAction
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
        Me.linkWhatArePriceTiers = New System.Windows.Forms.LinkLabel
        Me.cmdTurnOnOff = New TorreTo.Shell.CommandButton
        Me.cmdAddPriceTier = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'linkWhatArePriceTiers
        '
        Me.linkWhatArePriceTiers.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkWhatArePriceTiers.Location = New System.Drawing.Point(0, 147)
        Me.linkWhatArePriceTiers.Name = "linkWhatArePriceTiers"
        Me.linkWhatArePriceTiers.Size = New System.Drawing.Size(384, 15)
        Me.linkWhatArePriceTiers.TabIndex = 2
        Me.linkWhatArePriceTiers.TabStop = True
        Me.linkWhatArePriceTiers.Text = "What are price tiers?"
        Me.linkWhatArePriceTiers.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdTurnOnOff
        '
        Me.cmdTurnOnOff.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTurnOnOff.BackColor = System.Drawing.Color.White
        Me.cmdTurnOnOff.ClickImage = Nothing
        Me.cmdTurnOnOff.Description = "Disable a price tier."
        Me.cmdTurnOnOff.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdTurnOnOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdTurnOnOff.Image = Nothing
        Me.cmdTurnOnOff.Location = New System.Drawing.Point(3, 73)
        Me.cmdTurnOnOff.Name = "cmdTurnOnOff"
        Me.cmdTurnOnOff.Size = New System.Drawing.Size(378, 64)
        Me.cmdTurnOnOff.TabIndex = 1
        Me.cmdTurnOnOff.Text = "Turn off a price tier"
        '
        'cmdAddPriceTier
        '
        Me.cmdAddPriceTier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddPriceTier.BackColor = System.Drawing.Color.White
        Me.cmdAddPriceTier.ClickImage = Nothing
        Me.cmdAddPriceTier.Description = "Create and set up a new price tier."
        Me.cmdAddPriceTier.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddPriceTier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddPriceTier.Image = Nothing
        Me.cmdAddPriceTier.Location = New System.Drawing.Point(3, 3)
        Me.cmdAddPriceTier.Name = "cmdAddPriceTier"
        Me.cmdAddPriceTier.Size = New System.Drawing.Size(378, 64)
        Me.cmdAddPriceTier.TabIndex = 0
        Me.cmdAddPriceTier.Text = "Add a price tier"
        '
        'PriceTierSelectAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.linkWhatArePriceTiers)
        Me.Controls.Add(Me.cmdTurnOnOff)
        Me.Controls.Add(Me.cmdAddPriceTier)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "PriceTierSelectAction"
        Me.Size = New System.Drawing.Size(384, 162)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdAddPriceTier As TorreTo.Shell.CommandButton
    Friend WithEvents cmdTurnOnOff As TorreTo.Shell.CommandButton
    Friend WithEvents linkWhatArePriceTiers As System.Windows.Forms.LinkLabel

End Class
