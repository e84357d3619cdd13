<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuEnterPriceLevelPerShift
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
        Me.pnlShifts = New System.Windows.Forms.Panel()
        Me.cmbShiftMapToPrice1 = New System.Windows.Forms.ComboBox()
        Me.cmbShiftMapToPrice8 = New System.Windows.Forms.ComboBox()
        Me.cmbShiftMapToPrice7 = New System.Windows.Forms.ComboBox()
        Me.cmbShiftMapToPrice6 = New System.Windows.Forms.ComboBox()
        Me.cmbShiftMapToPrice5 = New System.Windows.Forms.ComboBox()
        Me.cmbShiftMapToPrice4 = New System.Windows.Forms.ComboBox()
        Me.cmbShiftMapToPrice3 = New System.Windows.Forms.ComboBox()
        Me.cmbShiftMapToPrice2 = New System.Windows.Forms.ComboBox()
        Me.lblShift1 = New System.Windows.Forms.Label()
        Me.lblShift5 = New System.Windows.Forms.Label()
        Me.lblShift8 = New System.Windows.Forms.Label()
        Me.lblShift4 = New System.Windows.Forms.Label()
        Me.lblShift3 = New System.Windows.Forms.Label()
        Me.lblShift2 = New System.Windows.Forms.Label()
        Me.lblShift7 = New System.Windows.Forms.Label()
        Me.lblShift6 = New System.Windows.Forms.Label()
        Me.lblInformation = New System.Windows.Forms.Label()
        Me.lblHelpText = New System.Windows.Forms.LinkLabel()
        Me.cmdSwitchToShiftTiers = New TorreTo.Shell.CommandButton()
        Me.pnlShifts.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlShifts
        '
        Me.pnlShifts.Controls.Add(Me.cmbShiftMapToPrice1)
        Me.pnlShifts.Controls.Add(Me.cmbShiftMapToPrice8)
        Me.pnlShifts.Controls.Add(Me.cmbShiftMapToPrice7)
        Me.pnlShifts.Controls.Add(Me.cmbShiftMapToPrice6)
        Me.pnlShifts.Controls.Add(Me.cmbShiftMapToPrice5)
        Me.pnlShifts.Controls.Add(Me.cmbShiftMapToPrice4)
        Me.pnlShifts.Controls.Add(Me.cmbShiftMapToPrice3)
        Me.pnlShifts.Controls.Add(Me.cmbShiftMapToPrice2)
        Me.pnlShifts.Controls.Add(Me.lblShift1)
        Me.pnlShifts.Controls.Add(Me.lblShift5)
        Me.pnlShifts.Controls.Add(Me.lblShift8)
        Me.pnlShifts.Controls.Add(Me.lblShift4)
        Me.pnlShifts.Controls.Add(Me.lblShift3)
        Me.pnlShifts.Controls.Add(Me.lblShift2)
        Me.pnlShifts.Controls.Add(Me.lblShift7)
        Me.pnlShifts.Controls.Add(Me.lblShift6)
        Me.pnlShifts.Location = New System.Drawing.Point(3, 0)
        Me.pnlShifts.Name = "pnlShifts"
        Me.pnlShifts.Size = New System.Drawing.Size(384, 245)
        Me.pnlShifts.TabIndex = 0
        '
        'cmbShiftMapToPrice1
        '
        Me.cmbShiftMapToPrice1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbShiftMapToPrice1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShiftMapToPrice1.FormattingEnabled = True
        Me.cmbShiftMapToPrice1.Location = New System.Drawing.Point(162, 3)
        Me.cmbShiftMapToPrice1.Name = "cmbShiftMapToPrice1"
        Me.cmbShiftMapToPrice1.Size = New System.Drawing.Size(219, 23)
        Me.cmbShiftMapToPrice1.TabIndex = 1
        '
        'cmbShiftMapToPrice8
        '
        Me.cmbShiftMapToPrice8.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbShiftMapToPrice8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShiftMapToPrice8.FormattingEnabled = True
        Me.cmbShiftMapToPrice8.Location = New System.Drawing.Point(162, 213)
        Me.cmbShiftMapToPrice8.Name = "cmbShiftMapToPrice8"
        Me.cmbShiftMapToPrice8.Size = New System.Drawing.Size(219, 23)
        Me.cmbShiftMapToPrice8.TabIndex = 15
        '
        'cmbShiftMapToPrice7
        '
        Me.cmbShiftMapToPrice7.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbShiftMapToPrice7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShiftMapToPrice7.FormattingEnabled = True
        Me.cmbShiftMapToPrice7.Location = New System.Drawing.Point(162, 183)
        Me.cmbShiftMapToPrice7.Name = "cmbShiftMapToPrice7"
        Me.cmbShiftMapToPrice7.Size = New System.Drawing.Size(219, 23)
        Me.cmbShiftMapToPrice7.TabIndex = 13
        '
        'cmbShiftMapToPrice6
        '
        Me.cmbShiftMapToPrice6.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbShiftMapToPrice6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShiftMapToPrice6.FormattingEnabled = True
        Me.cmbShiftMapToPrice6.Location = New System.Drawing.Point(162, 153)
        Me.cmbShiftMapToPrice6.Name = "cmbShiftMapToPrice6"
        Me.cmbShiftMapToPrice6.Size = New System.Drawing.Size(219, 23)
        Me.cmbShiftMapToPrice6.TabIndex = 11
        '
        'cmbShiftMapToPrice5
        '
        Me.cmbShiftMapToPrice5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbShiftMapToPrice5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShiftMapToPrice5.FormattingEnabled = True
        Me.cmbShiftMapToPrice5.Location = New System.Drawing.Point(162, 123)
        Me.cmbShiftMapToPrice5.Name = "cmbShiftMapToPrice5"
        Me.cmbShiftMapToPrice5.Size = New System.Drawing.Size(219, 23)
        Me.cmbShiftMapToPrice5.TabIndex = 9
        '
        'cmbShiftMapToPrice4
        '
        Me.cmbShiftMapToPrice4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbShiftMapToPrice4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShiftMapToPrice4.FormattingEnabled = True
        Me.cmbShiftMapToPrice4.Location = New System.Drawing.Point(162, 93)
        Me.cmbShiftMapToPrice4.Name = "cmbShiftMapToPrice4"
        Me.cmbShiftMapToPrice4.Size = New System.Drawing.Size(219, 23)
        Me.cmbShiftMapToPrice4.TabIndex = 7
        '
        'cmbShiftMapToPrice3
        '
        Me.cmbShiftMapToPrice3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbShiftMapToPrice3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShiftMapToPrice3.FormattingEnabled = True
        Me.cmbShiftMapToPrice3.Location = New System.Drawing.Point(162, 61)
        Me.cmbShiftMapToPrice3.Name = "cmbShiftMapToPrice3"
        Me.cmbShiftMapToPrice3.Size = New System.Drawing.Size(219, 23)
        Me.cmbShiftMapToPrice3.TabIndex = 5
        '
        'cmbShiftMapToPrice2
        '
        Me.cmbShiftMapToPrice2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbShiftMapToPrice2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShiftMapToPrice2.FormattingEnabled = True
        Me.cmbShiftMapToPrice2.Location = New System.Drawing.Point(162, 31)
        Me.cmbShiftMapToPrice2.Name = "cmbShiftMapToPrice2"
        Me.cmbShiftMapToPrice2.Size = New System.Drawing.Size(219, 23)
        Me.cmbShiftMapToPrice2.TabIndex = 3
        '
        'lblShift1
        '
        Me.lblShift1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShift1.Location = New System.Drawing.Point(3, 4)
        Me.lblShift1.Name = "lblShift1"
        Me.lblShift1.Size = New System.Drawing.Size(153, 22)
        Me.lblShift1.TabIndex = 0
        Me.lblShift1.Text = "Shift 1"
        '
        'lblShift5
        '
        Me.lblShift5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShift5.Location = New System.Drawing.Point(3, 126)
        Me.lblShift5.Name = "lblShift5"
        Me.lblShift5.Size = New System.Drawing.Size(153, 22)
        Me.lblShift5.TabIndex = 8
        Me.lblShift5.Text = "Shift 5"
        '
        'lblShift8
        '
        Me.lblShift8.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShift8.Location = New System.Drawing.Point(3, 216)
        Me.lblShift8.Name = "lblShift8"
        Me.lblShift8.Size = New System.Drawing.Size(153, 22)
        Me.lblShift8.TabIndex = 14
        Me.lblShift8.Text = "Shift 8"
        '
        'lblShift4
        '
        Me.lblShift4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShift4.Location = New System.Drawing.Point(3, 96)
        Me.lblShift4.Name = "lblShift4"
        Me.lblShift4.Size = New System.Drawing.Size(153, 22)
        Me.lblShift4.TabIndex = 6
        Me.lblShift4.Text = "Shift 4"
        '
        'lblShift3
        '
        Me.lblShift3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShift3.Location = New System.Drawing.Point(3, 64)
        Me.lblShift3.Name = "lblShift3"
        Me.lblShift3.Size = New System.Drawing.Size(153, 22)
        Me.lblShift3.TabIndex = 4
        Me.lblShift3.Text = "Shift 3"
        '
        'lblShift2
        '
        Me.lblShift2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShift2.Location = New System.Drawing.Point(3, 34)
        Me.lblShift2.Name = "lblShift2"
        Me.lblShift2.Size = New System.Drawing.Size(153, 22)
        Me.lblShift2.TabIndex = 2
        Me.lblShift2.Text = "Shift 2"
        '
        'lblShift7
        '
        Me.lblShift7.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShift7.Location = New System.Drawing.Point(3, 186)
        Me.lblShift7.Name = "lblShift7"
        Me.lblShift7.Size = New System.Drawing.Size(153, 22)
        Me.lblShift7.TabIndex = 12
        Me.lblShift7.Text = "Shift 7"
        '
        'lblShift6
        '
        Me.lblShift6.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShift6.Location = New System.Drawing.Point(3, 156)
        Me.lblShift6.Name = "lblShift6"
        Me.lblShift6.Size = New System.Drawing.Size(153, 22)
        Me.lblShift6.TabIndex = 10
        Me.lblShift6.Text = "Shift 6"
        '
        'lblInformation
        '
        Me.lblInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInformation.Location = New System.Drawing.Point(3, 248)
        Me.lblInformation.Name = "lblInformation"
        Me.lblInformation.Size = New System.Drawing.Size(384, 30)
        Me.lblInformation.TabIndex = 1
        Me.lblInformation.Text = "*Warning:  This will globally override all price tiers. All stores will use thes" & _
            "e price levels on this menu."
        '
        'lblHelpText
        '
        Me.lblHelpText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblHelpText.Location = New System.Drawing.Point(0, 354)
        Me.lblHelpText.Name = "lblHelpText"
        Me.lblHelpText.Size = New System.Drawing.Size(390, 15)
        Me.lblHelpText.TabIndex = 3
        Me.lblHelpText.TabStop = True
        Me.lblHelpText.Text = "What should I do?"
        Me.lblHelpText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdSwitchToShiftTiers
        '
        Me.cmdSwitchToShiftTiers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSwitchToShiftTiers.BackColor = System.Drawing.Color.White
        Me.cmdSwitchToShiftTiers.ClickImage = Nothing
        Me.cmdSwitchToShiftTiers.Description = "The shift tier that the site subscribes to will determine the price levels used o" & _
            "n this menu."
        Me.cmdSwitchToShiftTiers.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdSwitchToShiftTiers.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdSwitchToShiftTiers.Image = Nothing
        Me.cmdSwitchToShiftTiers.Location = New System.Drawing.Point(3, 287)
        Me.cmdSwitchToShiftTiers.Name = "cmdSwitchToShiftTiers"
        Me.cmdSwitchToShiftTiers.Size = New System.Drawing.Size(384, 64)
        Me.cmdSwitchToShiftTiers.StretchToFit = True
        Me.cmdSwitchToShiftTiers.TabIndex = 2
        Me.cmdSwitchToShiftTiers.Text = "Switch to shift tiers"
        '
        'MenuEnterPriceLevelPerShift
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblInformation)
        Me.Controls.Add(Me.lblHelpText)
        Me.Controls.Add(Me.cmdSwitchToShiftTiers)
        Me.Controls.Add(Me.pnlShifts)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MenuEnterPriceLevelPerShift"
        Me.Size = New System.Drawing.Size(390, 369)
        Me.pnlShifts.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlShifts As System.Windows.Forms.Panel
    Friend WithEvents lblShift1 As System.Windows.Forms.Label
    Friend WithEvents lblShift5 As System.Windows.Forms.Label
    Friend WithEvents lblShift8 As System.Windows.Forms.Label
    Friend WithEvents lblShift4 As System.Windows.Forms.Label
    Friend WithEvents lblShift3 As System.Windows.Forms.Label
    Friend WithEvents lblShift2 As System.Windows.Forms.Label
    Friend WithEvents lblShift7 As System.Windows.Forms.Label
    Friend WithEvents lblShift6 As System.Windows.Forms.Label
    Friend WithEvents lblInformation As System.Windows.Forms.Label
    Friend WithEvents lblHelpText As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdSwitchToShiftTiers As TorreTo.Shell.CommandButton
    Friend WithEvents cmbShiftMapToPrice8 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbShiftMapToPrice7 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbShiftMapToPrice6 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbShiftMapToPrice5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbShiftMapToPrice4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbShiftMapToPrice3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbShiftMapToPrice2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbShiftMapToPrice1 As System.Windows.Forms.ComboBox
End Class
