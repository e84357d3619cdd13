<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuSelectPriceLevels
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
        Me.lblShiftTier = New System.Windows.Forms.Label
        Me.cmdOverridePriceLevels = New TorreTo.Shell.CommandButton
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.pnlShiftTiers = New System.Windows.Forms.Panel
        Me.lblShiftTier7 = New System.Windows.Forms.Label
        Me.lblShiftTier8 = New System.Windows.Forms.Label
        Me.lblShiftTier6 = New System.Windows.Forms.Label
        Me.lblShiftTier3 = New System.Windows.Forms.Label
        Me.lblShiftTier5 = New System.Windows.Forms.Label
        Me.lblShiftTier4 = New System.Windows.Forms.Label
        Me.lblShiftTier1 = New System.Windows.Forms.Label
        Me.lblShiftTier2 = New System.Windows.Forms.Label
        Me.cmbShiftTiers = New System.Windows.Forms.ComboBox
        Me.pnlShiftTiers.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblShiftTier
        '
        Me.lblShiftTier.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblShiftTier.Location = New System.Drawing.Point(0, 0)
        Me.lblShiftTier.Name = "lblShiftTier"
        Me.lblShiftTier.Size = New System.Drawing.Size(390, 15)
        Me.lblShiftTier.TabIndex = 0
        Me.lblShiftTier.Text = "Review your default price levels by shift tier"
        '
        'cmdOverridePriceLevels
        '
        Me.cmdOverridePriceLevels.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOverridePriceLevels.BackColor = System.Drawing.Color.White
        Me.cmdOverridePriceLevels.ClickImage = Nothing
        Me.cmdOverridePriceLevels.Description = "Click here to globally override the price levels used for this menu regardless of" & _
            " site configuration."
        Me.cmdOverridePriceLevels.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdOverridePriceLevels.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdOverridePriceLevels.Image = Nothing
        Me.cmdOverridePriceLevels.Location = New System.Drawing.Point(3, 258)
        Me.cmdOverridePriceLevels.Name = "cmdOverridePriceLevels"
        Me.cmdOverridePriceLevels.Size = New System.Drawing.Size(384, 64)
        Me.cmdOverridePriceLevels.StretchToFit = True
        Me.cmdOverridePriceLevels.TabIndex = 3
        Me.cmdOverridePriceLevels.Text = "Override Price Levels Globally"
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 325)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(390, 15)
        Me.lnkHelp.TabIndex = 4
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "What should I do?"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlShiftTiers
        '
        Me.pnlShiftTiers.Controls.Add(Me.lblShiftTier7)
        Me.pnlShiftTiers.Controls.Add(Me.lblShiftTier8)
        Me.pnlShiftTiers.Controls.Add(Me.lblShiftTier6)
        Me.pnlShiftTiers.Controls.Add(Me.lblShiftTier3)
        Me.pnlShiftTiers.Controls.Add(Me.lblShiftTier5)
        Me.pnlShiftTiers.Controls.Add(Me.lblShiftTier4)
        Me.pnlShiftTiers.Controls.Add(Me.lblShiftTier1)
        Me.pnlShiftTiers.Controls.Add(Me.lblShiftTier2)
        Me.pnlShiftTiers.Location = New System.Drawing.Point(3, 59)
        Me.pnlShiftTiers.Name = "pnlShiftTiers"
        Me.pnlShiftTiers.Size = New System.Drawing.Size(384, 193)
        Me.pnlShiftTiers.TabIndex = 2
        '
        'lblShiftTier7
        '
        Me.lblShiftTier7.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShiftTier7.Location = New System.Drawing.Point(3, 139)
        Me.lblShiftTier7.Name = "lblShiftTier7"
        Me.lblShiftTier7.Size = New System.Drawing.Size(378, 22)
        Me.lblShiftTier7.TabIndex = 6
        Me.lblShiftTier7.Text = "ShiftTier7"
        Me.lblShiftTier7.Visible = False
        '
        'lblShiftTier8
        '
        Me.lblShiftTier8.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShiftTier8.Location = New System.Drawing.Point(3, 161)
        Me.lblShiftTier8.Name = "lblShiftTier8"
        Me.lblShiftTier8.Size = New System.Drawing.Size(378, 22)
        Me.lblShiftTier8.TabIndex = 7
        Me.lblShiftTier8.Text = "ShiftTier8"
        Me.lblShiftTier8.Visible = False
        '
        'lblShiftTier6
        '
        Me.lblShiftTier6.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShiftTier6.Location = New System.Drawing.Point(3, 117)
        Me.lblShiftTier6.Name = "lblShiftTier6"
        Me.lblShiftTier6.Size = New System.Drawing.Size(378, 22)
        Me.lblShiftTier6.TabIndex = 5
        Me.lblShiftTier6.Text = "ShiftTier6"
        Me.lblShiftTier6.Visible = False
        '
        'lblShiftTier3
        '
        Me.lblShiftTier3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShiftTier3.Location = New System.Drawing.Point(3, 50)
        Me.lblShiftTier3.Name = "lblShiftTier3"
        Me.lblShiftTier3.Size = New System.Drawing.Size(378, 22)
        Me.lblShiftTier3.TabIndex = 2
        Me.lblShiftTier3.Text = "ShiftTier3"
        Me.lblShiftTier3.Visible = False
        '
        'lblShiftTier5
        '
        Me.lblShiftTier5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShiftTier5.Location = New System.Drawing.Point(3, 94)
        Me.lblShiftTier5.Name = "lblShiftTier5"
        Me.lblShiftTier5.Size = New System.Drawing.Size(378, 22)
        Me.lblShiftTier5.TabIndex = 4
        Me.lblShiftTier5.Text = "ShiftTier5"
        Me.lblShiftTier5.Visible = False
        '
        'lblShiftTier4
        '
        Me.lblShiftTier4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShiftTier4.Location = New System.Drawing.Point(3, 72)
        Me.lblShiftTier4.Name = "lblShiftTier4"
        Me.lblShiftTier4.Size = New System.Drawing.Size(378, 22)
        Me.lblShiftTier4.TabIndex = 3
        Me.lblShiftTier4.Text = "ShiftTier4"
        Me.lblShiftTier4.Visible = False
        '
        'lblShiftTier1
        '
        Me.lblShiftTier1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShiftTier1.Location = New System.Drawing.Point(3, 7)
        Me.lblShiftTier1.Name = "lblShiftTier1"
        Me.lblShiftTier1.Size = New System.Drawing.Size(378, 22)
        Me.lblShiftTier1.TabIndex = 0
        Me.lblShiftTier1.Text = "ShiftTier1"
        Me.lblShiftTier1.Visible = False
        '
        'lblShiftTier2
        '
        Me.lblShiftTier2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShiftTier2.Location = New System.Drawing.Point(3, 28)
        Me.lblShiftTier2.Name = "lblShiftTier2"
        Me.lblShiftTier2.Size = New System.Drawing.Size(378, 22)
        Me.lblShiftTier2.TabIndex = 1
        Me.lblShiftTier2.Text = "ShiftTier2"
        Me.lblShiftTier2.Visible = False
        '
        'cmbShiftTiers
        '
        Me.cmbShiftTiers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbShiftTiers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShiftTiers.FormattingEnabled = True
        Me.cmbShiftTiers.Location = New System.Drawing.Point(3, 18)
        Me.cmbShiftTiers.Name = "cmbShiftTiers"
        Me.cmbShiftTiers.Size = New System.Drawing.Size(384, 23)
        Me.cmbShiftTiers.TabIndex = 1
        '
        'MenuSelectPriceLevels
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmbShiftTiers)
        Me.Controls.Add(Me.pnlShiftTiers)
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.cmdOverridePriceLevels)
        Me.Controls.Add(Me.lblShiftTier)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MenuSelectPriceLevels"
        Me.Size = New System.Drawing.Size(390, 340)
        Me.pnlShiftTiers.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblShiftTier As System.Windows.Forms.Label
    Friend WithEvents cmdOverridePriceLevels As TorreTo.Shell.CommandButton
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlShiftTiers As System.Windows.Forms.Panel
    Friend WithEvents lblShiftTier7 As System.Windows.Forms.Label
    Friend WithEvents lblShiftTier8 As System.Windows.Forms.Label
    Friend WithEvents lblShiftTier6 As System.Windows.Forms.Label
    Friend WithEvents lblShiftTier3 As System.Windows.Forms.Label
    Friend WithEvents lblShiftTier5 As System.Windows.Forms.Label
    Friend WithEvents lblShiftTier4 As System.Windows.Forms.Label
    Friend WithEvents lblShiftTier1 As System.Windows.Forms.Label
    Friend WithEvents lblShiftTier2 As System.Windows.Forms.Label
    Friend WithEvents cmbShiftTiers As System.Windows.Forms.ComboBox

End Class
