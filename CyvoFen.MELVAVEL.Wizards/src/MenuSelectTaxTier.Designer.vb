<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuSelectTaxTier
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
        Me.cmdOverrideTaxTier = New TorreTo.Shell.CommandButton()
        Me.lblTaxTier = New System.Windows.Forms.Label()
        Me.lnkHelp = New System.Windows.Forms.LinkLabel()
        Me.pnlTaxTier = New System.Windows.Forms.Panel()
        Me.ckTax1 = New System.Windows.Forms.CheckBox()
        Me.ckTax2 = New System.Windows.Forms.CheckBox()
        Me.ckTax3 = New System.Windows.Forms.CheckBox()
        Me.ckTax4 = New System.Windows.Forms.CheckBox()
        Me.cmbTaxTiers = New System.Windows.Forms.ComboBox()
        Me.pnlTaxTier.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOverrideTaxTier
        '
        Me.cmdOverrideTaxTier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOverrideTaxTier.BackColor = System.Drawing.Color.White
        Me.cmdOverrideTaxTier.ClickImage = Nothing
        Me.cmdOverrideTaxTier.Description = "Click here to globally override the tax types used for this menu regardless of si" & _
    "te configuration."
        Me.cmdOverrideTaxTier.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdOverrideTaxTier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdOverrideTaxTier.Image = Nothing
        Me.cmdOverrideTaxTier.Location = New System.Drawing.Point(3, 208)
        Me.cmdOverrideTaxTier.Name = "cmdOverrideTaxTier"
        Me.cmdOverrideTaxTier.Size = New System.Drawing.Size(384, 64)
        Me.cmdOverrideTaxTier.StretchToFit = True
        Me.cmdOverrideTaxTier.TabIndex = 3
        Me.cmdOverrideTaxTier.Text = "Override Tax Types Globally"
        '
        'lblTaxTier
        '
        Me.lblTaxTier.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTaxTier.Location = New System.Drawing.Point(0, 0)
        Me.lblTaxTier.Name = "lblTaxTier"
        Me.lblTaxTier.Size = New System.Drawing.Size(390, 15)
        Me.lblTaxTier.TabIndex = 0
        Me.lblTaxTier.Text = "Review your default tax types by tax tier "
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 275)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(390, 15)
        Me.lnkHelp.TabIndex = 4
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "What should I do?"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlTaxTier
        '
        Me.pnlTaxTier.Controls.Add(Me.ckTax1)
        Me.pnlTaxTier.Controls.Add(Me.ckTax2)
        Me.pnlTaxTier.Controls.Add(Me.ckTax3)
        Me.pnlTaxTier.Controls.Add(Me.ckTax4)
        Me.pnlTaxTier.Location = New System.Drawing.Point(3, 60)
        Me.pnlTaxTier.Name = "pnlTaxTier"
        Me.pnlTaxTier.Size = New System.Drawing.Size(384, 132)
        Me.pnlTaxTier.TabIndex = 2
        '
        'ckTax1
        '
        Me.ckTax1.Location = New System.Drawing.Point(3, 3)
        Me.ckTax1.Name = "ckTax1"
        Me.ckTax1.Size = New System.Drawing.Size(378, 20)
        Me.ckTax1.TabIndex = 0
        Me.ckTax1.Text = "Tax 1"
        Me.ckTax1.UseVisualStyleBackColor = True
        '
        'ckTax2
        '
        Me.ckTax2.Location = New System.Drawing.Point(3, 29)
        Me.ckTax2.Name = "ckTax2"
        Me.ckTax2.Size = New System.Drawing.Size(378, 20)
        Me.ckTax2.TabIndex = 1
        Me.ckTax2.Text = "Tax 2"
        Me.ckTax2.UseVisualStyleBackColor = True
        '
        'ckTax3
        '
        Me.ckTax3.Location = New System.Drawing.Point(3, 55)
        Me.ckTax3.Name = "ckTax3"
        Me.ckTax3.Size = New System.Drawing.Size(378, 20)
        Me.ckTax3.TabIndex = 2
        Me.ckTax3.Text = "Tax 3"
        Me.ckTax3.UseVisualStyleBackColor = True
        '
        'ckTax4
        '
        Me.ckTax4.Location = New System.Drawing.Point(3, 81)
        Me.ckTax4.Name = "ckTax4"
        Me.ckTax4.Size = New System.Drawing.Size(378, 20)
        Me.ckTax4.TabIndex = 3
        Me.ckTax4.Text = "Tax 4"
        Me.ckTax4.UseVisualStyleBackColor = True
        '
        'cmbTaxTiers
        '
        Me.cmbTaxTiers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTaxTiers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaxTiers.FormattingEnabled = True
        Me.cmbTaxTiers.Location = New System.Drawing.Point(3, 18)
        Me.cmbTaxTiers.Name = "cmbTaxTiers"
        Me.cmbTaxTiers.Size = New System.Drawing.Size(384, 23)
        Me.cmbTaxTiers.TabIndex = 1
        '
        'MenuSelectTaxTier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmbTaxTiers)
        Me.Controls.Add(Me.pnlTaxTier)
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.cmdOverrideTaxTier)
        Me.Controls.Add(Me.lblTaxTier)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MenuSelectTaxTier"
        Me.Size = New System.Drawing.Size(390, 290)
        Me.pnlTaxTier.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdOverrideTaxTier As TorreTo.Shell.CommandButton
    Friend WithEvents lblTaxTier As System.Windows.Forms.Label
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlTaxTier As System.Windows.Forms.Panel
    Friend WithEvents ckTax1 As System.Windows.Forms.CheckBox
    Friend WithEvents ckTax2 As System.Windows.Forms.CheckBox
    Friend WithEvents ckTax3 As System.Windows.Forms.CheckBox
    Friend WithEvents ckTax4 As System.Windows.Forms.CheckBox
    Friend WithEvents cmbTaxTiers As System.Windows.Forms.ComboBox

End Class
