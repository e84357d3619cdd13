<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuEnterAdvancedProperties6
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
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.grpTipLabel = New System.Windows.Forms.GroupBox
        Me.ckTipLabel = New System.Windows.Forms.CheckBox
        Me.lblTipLabelInformation = New System.Windows.Forms.Label
        Me.grpTipLine = New System.Windows.Forms.GroupBox
        Me.ckTipLine = New System.Windows.Forms.CheckBox
        Me.lblTipLine = New System.Windows.Forms.Label
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.grpTipPoolContributions = New System.Windows.Forms.GroupBox
        Me.ckTipPoolContributions = New System.Windows.Forms.CheckBox
        Me.lblTipPoolContributions = New System.Windows.Forms.Label
        Me.grpTipLabel.SuspendLayout()
        Me.grpTipLine.SuspendLayout()
        Me.grpTipPoolContributions.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 309)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(469, 50)
        Me.lblErrorMessage.TabIndex = 3
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'grpTipLabel
        '
        Me.grpTipLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTipLabel.Controls.Add(Me.ckTipLabel)
        Me.grpTipLabel.Controls.Add(Me.lblTipLabelInformation)
        Me.grpTipLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.grpTipLabel.Location = New System.Drawing.Point(3, 31)
        Me.grpTipLabel.Name = "grpTipLabel"
        Me.grpTipLabel.Size = New System.Drawing.Size(472, 74)
        Me.grpTipLabel.TabIndex = 1
        Me.grpTipLabel.TabStop = False
        Me.grpTipLabel.Text = "Tip label"
        '
        'ckTipLabel
        '
        Me.ckTipLabel.AutoSize = True
        Me.ckTipLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckTipLabel.Location = New System.Drawing.Point(6, 22)
        Me.ckTipLabel.Name = "ckTipLabel"
        Me.ckTipLabel.Size = New System.Drawing.Size(145, 19)
        Me.ckTipLabel.TabIndex = 0
        Me.ckTipLabel.Text = "&Use alternate tip label"
        Me.ckTipLabel.UseVisualStyleBackColor = True
        '
        'lblTipLabelInformation
        '
        Me.lblTipLabelInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTipLabelInformation.Location = New System.Drawing.Point(6, 44)
        Me.lblTipLabelInformation.Name = "lblTipLabelInformation"
        Me.lblTipLabelInformation.Size = New System.Drawing.Size(460, 25)
        Me.lblTipLabelInformation.TabIndex = 1
        Me.lblTipLabelInformation.Text = "Check this option if you want this menu to print the alternate tip label (define" & _
            "d in POSitouch>Setup>Credit Cards>Merchant Data)."
        '
        'grpTipLine
        '
        Me.grpTipLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTipLine.Controls.Add(Me.ckTipLine)
        Me.grpTipLine.Controls.Add(Me.lblTipLine)
        Me.grpTipLine.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.grpTipLine.Location = New System.Drawing.Point(3, 111)
        Me.grpTipLine.Name = "grpTipLine"
        Me.grpTipLine.Size = New System.Drawing.Size(472, 74)
        Me.grpTipLine.TabIndex = 2
        Me.grpTipLine.TabStop = False
        Me.grpTipLine.Text = "Tip Line"
        '
        'ckTipLine
        '
        Me.ckTipLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckTipLine.AutoSize = True
        Me.ckTipLine.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckTipLine.Location = New System.Drawing.Point(6, 22)
        Me.ckTipLine.Name = "ckTipLine"
        Me.ckTipLine.Size = New System.Drawing.Size(169, 19)
        Me.ckTipLine.TabIndex = 0
        Me.ckTipLine.Text = "&Hide the tip line on checks"
        Me.ckTipLine.UseVisualStyleBackColor = True
        '
        'lblTipLine
        '
        Me.lblTipLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTipLine.Location = New System.Drawing.Point(6, 44)
        Me.lblTipLine.Name = "lblTipLine"
        Me.lblTipLine.Size = New System.Drawing.Size(460, 25)
        Me.lblTipLine.TabIndex = 1
        Me.lblTipLine.Text = "Enable this option if you do not want the tip line to print on checks from this m" & _
            "enu.  "
        '
        'lnkHelp
        '
        Me.lnkHelp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelp.Location = New System.Drawing.Point(0, 364)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(475, 15)
        Me.lnkHelp.TabIndex = 4
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "More Information"
        Me.lnkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpTipPoolContributions
        '
        Me.grpTipPoolContributions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTipPoolContributions.Controls.Add(Me.ckTipPoolContributions)
        Me.grpTipPoolContributions.Controls.Add(Me.lblTipPoolContributions)
        Me.grpTipPoolContributions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.grpTipPoolContributions.Location = New System.Drawing.Point(3, 191)
        Me.grpTipPoolContributions.Name = "grpTipPoolContributions"
        Me.grpTipPoolContributions.Size = New System.Drawing.Size(472, 74)
        Me.grpTipPoolContributions.TabIndex = 5
        Me.grpTipPoolContributions.TabStop = False
        Me.grpTipPoolContributions.Text = "Tip Pool Contributions"
        '
        'ckTipPoolContributions
        '
        Me.ckTipPoolContributions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckTipPoolContributions.AutoSize = True
        Me.ckTipPoolContributions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckTipPoolContributions.Location = New System.Drawing.Point(6, 22)
        Me.ckTipPoolContributions.Name = "ckTipPoolContributions"
        Me.ckTipPoolContributions.Size = New System.Drawing.Size(165, 19)
        Me.ckTipPoolContributions.TabIndex = 0
        Me.ckTipPoolContributions.Text = "&No Tip Pool Contributions"
        Me.ckTipPoolContributions.UseVisualStyleBackColor = True
        '
        'lblTipPoolContributions
        '
        Me.lblTipPoolContributions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTipPoolContributions.Location = New System.Drawing.Point(6, 44)
        Me.lblTipPoolContributions.Name = "lblTipPoolContributions"
        Me.lblTipPoolContributions.Size = New System.Drawing.Size(460, 25)
        Me.lblTipPoolContributions.TabIndex = 1
        Me.lblTipPoolContributions.Text = "Enable this option if you do not want tip pool contributions from this menu."
        '
        'MenuEnterAdvancedProperties6
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.grpTipPoolContributions)
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.grpTipLine)
        Me.Controls.Add(Me.grpTipLabel)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MenuEnterAdvancedProperties6"
        Me.Size = New System.Drawing.Size(475, 379)
        Me.grpTipLabel.ResumeLayout(False)
        Me.grpTipLabel.PerformLayout()
        Me.grpTipLine.ResumeLayout(False)
        Me.grpTipLine.PerformLayout()
        Me.grpTipPoolContributions.ResumeLayout(False)
        Me.grpTipPoolContributions.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents grpTipLabel As System.Windows.Forms.GroupBox
    Friend WithEvents ckTipLabel As System.Windows.Forms.CheckBox
    Friend WithEvents lblTipLabelInformation As System.Windows.Forms.Label
    Friend WithEvents grpTipLine As System.Windows.Forms.GroupBox
    Friend WithEvents ckTipLine As System.Windows.Forms.CheckBox
    Friend WithEvents lblTipLine As System.Windows.Forms.Label
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents grpTipPoolContributions As System.Windows.Forms.GroupBox
    Friend WithEvents ckTipPoolContributions As System.Windows.Forms.CheckBox
    Friend WithEvents lblTipPoolContributions As System.Windows.Forms.Label

End Class
