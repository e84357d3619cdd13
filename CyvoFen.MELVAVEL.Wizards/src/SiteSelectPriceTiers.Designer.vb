<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SiteSelectPriceTiers
    Inherits TorreTo.Shell.Wizard.WizardPage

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
        Me.cmdAddPriceTierGroup = New TorreTo.Shell.CommandButton()
        Me.flpSiteTiers = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdAddPriceTierGroup
        '
        Me.cmdAddPriceTierGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAddPriceTierGroup.BackColor = System.Drawing.Color.White
        Me.cmdAddPriceTierGroup.ClickImage = Nothing
        Me.cmdAddPriceTierGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddPriceTierGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddPriceTierGroup.Image = Nothing
        Me.cmdAddPriceTierGroup.Location = New System.Drawing.Point(3, 287)
        Me.cmdAddPriceTierGroup.Name = "cmdAddPriceTierGroup"
        Me.cmdAddPriceTierGroup.Size = New System.Drawing.Size(573, 64)
        Me.cmdAddPriceTierGroup.StretchToFit = True
        Me.cmdAddPriceTierGroup.TabIndex = 10
        Me.cmdAddPriceTierGroup.Text = "Add a Price Tier Group"
        '
        'flpSiteTiers
        '
        Me.flpSiteTiers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.flpSiteTiers.AutoScroll = True
        Me.flpSiteTiers.Location = New System.Drawing.Point(3, 24)
        Me.flpSiteTiers.Name = "flpSiteTiers"
        Me.flpSiteTiers.Size = New System.Drawing.Size(573, 235)
        Me.flpSiteTiers.TabIndex = 0
        '
        'lblDescription
        '
        Me.lblDescription.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDescription.Location = New System.Drawing.Point(0, 0)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(579, 15)
        Me.lblDescription.TabIndex = 13
        Me.lblDescription.Text = "There are no price tiers groups."
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 262)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(323, 22)
        Me.lblErrorMessage.TabIndex = 14
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'SiteSelectPriceTiers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.flpSiteTiers)
        Me.Controls.Add(Me.cmdAddPriceTierGroup)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "SiteSelectPriceTiers"
        Me.Size = New System.Drawing.Size(579, 354)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdAddPriceTierGroup As TorreTo.Shell.CommandButton
    Friend WithEvents flpSiteTiers As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label

End Class
