<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriceTierSelectGroupAction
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
        Me.linkWhatArePriceTierGroups = New System.Windows.Forms.LinkLabel
        Me.cmdManagePriceTierGroup = New TorreTo.Shell.CommandButton
        Me.cmdAddPriceTierGroup = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'linkWhatArePriceTierGroups
        '
        Me.linkWhatArePriceTierGroups.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.linkWhatArePriceTierGroups.Location = New System.Drawing.Point(0, 147)
        Me.linkWhatArePriceTierGroups.Name = "linkWhatArePriceTierGroups"
        Me.linkWhatArePriceTierGroups.Size = New System.Drawing.Size(384, 15)
        Me.linkWhatArePriceTierGroups.TabIndex = 5
        Me.linkWhatArePriceTierGroups.TabStop = True
        Me.linkWhatArePriceTierGroups.Text = "What are price tiers groups?"
        Me.linkWhatArePriceTierGroups.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdManagePriceTierGroup
        '
        Me.cmdManagePriceTierGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdManagePriceTierGroup.BackColor = System.Drawing.Color.White
        Me.cmdManagePriceTierGroup.ClickImage = Nothing
        Me.cmdManagePriceTierGroup.Description = "Change the settings of a price tier group. Turn a price tier group on or off."
        Me.cmdManagePriceTierGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManagePriceTierGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManagePriceTierGroup.Image = Nothing
        Me.cmdManagePriceTierGroup.Location = New System.Drawing.Point(3, 71)
        Me.cmdManagePriceTierGroup.Name = "cmdManagePriceTierGroup"
        Me.cmdManagePriceTierGroup.Size = New System.Drawing.Size(378, 64)
        Me.cmdManagePriceTierGroup.TabIndex = 4
        Me.cmdManagePriceTierGroup.Text = "Manage a price tier group"
        '
        'cmdAddPriceTierGroup
        '
        Me.cmdAddPriceTierGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddPriceTierGroup.BackColor = System.Drawing.Color.White
        Me.cmdAddPriceTierGroup.ClickImage = Nothing
        Me.cmdAddPriceTierGroup.Description = "Create and set up a new price tier group."
        Me.cmdAddPriceTierGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddPriceTierGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddPriceTierGroup.Image = Nothing
        Me.cmdAddPriceTierGroup.Location = New System.Drawing.Point(3, 1)
        Me.cmdAddPriceTierGroup.Name = "cmdAddPriceTierGroup"
        Me.cmdAddPriceTierGroup.Size = New System.Drawing.Size(378, 64)
        Me.cmdAddPriceTierGroup.TabIndex = 3
        Me.cmdAddPriceTierGroup.Text = "Add a price tier group"
        '
        'PriceTierSelectGroupAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.linkWhatArePriceTierGroups)
        Me.Controls.Add(Me.cmdManagePriceTierGroup)
        Me.Controls.Add(Me.cmdAddPriceTierGroup)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "PriceTierSelectGroupAction"
        Me.Size = New System.Drawing.Size(384, 162)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents linkWhatArePriceTierGroups As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdManagePriceTierGroup As TorreTo.Shell.CommandButton
    Friend WithEvents cmdAddPriceTierGroup As TorreTo.Shell.CommandButton

End Class
