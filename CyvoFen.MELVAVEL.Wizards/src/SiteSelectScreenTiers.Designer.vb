<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class SiteSelectScreenTiers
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
        Me.flpSiteTiers = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdAddScreenTierGroup = New TorreTo.Shell.CommandButton()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'flpSiteTiers
        '
        Me.flpSiteTiers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flpSiteTiers.AutoScroll = True
        Me.flpSiteTiers.Location = New System.Drawing.Point(3, 24)
        Me.flpSiteTiers.Name = "flpSiteTiers"
        Me.flpSiteTiers.Size = New System.Drawing.Size(573, 235)
        Me.flpSiteTiers.TabIndex = 0
        '
        'cmdAddScreenTierGroup
        '
        Me.cmdAddScreenTierGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAddScreenTierGroup.BackColor = System.Drawing.Color.White
        Me.cmdAddScreenTierGroup.ClickImage = Nothing
        Me.cmdAddScreenTierGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddScreenTierGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddScreenTierGroup.Image = Nothing
        Me.cmdAddScreenTierGroup.Location = New System.Drawing.Point(3, 287)
        Me.cmdAddScreenTierGroup.Name = "cmdAddScreenTierGroup"
        Me.cmdAddScreenTierGroup.Size = New System.Drawing.Size(573, 64)
        Me.cmdAddScreenTierGroup.StretchToFit = True
        Me.cmdAddScreenTierGroup.TabIndex = 11
        Me.cmdAddScreenTierGroup.Text = "Add a Screen Tier Group"
        '
        'lblDescription
        '
        Me.lblDescription.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDescription.Location = New System.Drawing.Point(0, 0)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(579, 15)
        Me.lblDescription.TabIndex = 12
        Me.lblDescription.Text = "There are no screen tiers groups."
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 262)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(323, 22)
        Me.lblErrorMessage.TabIndex = 13
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'SiteSelectScreenTiers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.cmdAddScreenTierGroup)
        Me.Controls.Add(Me.flpSiteTiers)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "SiteSelectScreenTiers"
        Me.Size = New System.Drawing.Size(579, 354)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents flpSiteTiers As FlowLayoutPanel
    Friend WithEvents cmdAddScreenTierGroup As TorreTo.Shell.CommandButton
    Friend WithEvents lblDescription As Label
    Friend WithEvents lblErrorMessage As Label
End Class
