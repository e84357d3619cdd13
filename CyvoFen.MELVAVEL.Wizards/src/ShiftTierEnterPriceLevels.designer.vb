<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class ShiftTierEnterPriceLevels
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
        Me.lnkHelpText = New System.Windows.Forms.LinkLabel()
        Me.lblPriceLevels = New System.Windows.Forms.Label()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.pnlShifts = New System.Windows.Forms.Panel()
        Me.cmbShiftMapToPrice8 = New System.Windows.Forms.ComboBox()
        Me.cmbShiftMapToPrice7 = New System.Windows.Forms.ComboBox()
        Me.cmbShiftMapToPrice6 = New System.Windows.Forms.ComboBox()
        Me.cmbShiftMapToPrice5 = New System.Windows.Forms.ComboBox()
        Me.cmbShiftMapToPrice4 = New System.Windows.Forms.ComboBox()
        Me.cmbShiftMapToPrice3 = New System.Windows.Forms.ComboBox()
        Me.cmbShiftMapToPrice2 = New System.Windows.Forms.ComboBox()
        Me.cmbShiftMapToPrice1 = New System.Windows.Forms.ComboBox()
        Me.lblShift1 = New System.Windows.Forms.Label()
        Me.lblShift5 = New System.Windows.Forms.Label()
        Me.lblShift8 = New System.Windows.Forms.Label()
        Me.lblShift4 = New System.Windows.Forms.Label()
        Me.lblShift3 = New System.Windows.Forms.Label()
        Me.lblShift2 = New System.Windows.Forms.Label()
        Me.lblShift7 = New System.Windows.Forms.Label()
        Me.lblShift6 = New System.Windows.Forms.Label()
        Me.pnlShifts.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkHelpText
        '
        Me.lnkHelpText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpText.Location = New System.Drawing.Point(0, 389)
        Me.lnkHelpText.Name = "lnkHelpText"
        Me.lnkHelpText.Size = New System.Drawing.Size(351, 15)
        Me.lnkHelpText.TabIndex = 3
        Me.lnkHelpText.TabStop = True
        Me.lnkHelpText.Text = "How are price levels used?"
        Me.lnkHelpText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPriceLevels
        '
        Me.lblPriceLevels.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPriceLevels.Enabled = False
        Me.lblPriceLevels.Location = New System.Drawing.Point(3, 275)
        Me.lblPriceLevels.Name = "lblPriceLevels"
        Me.lblPriceLevels.Size = New System.Drawing.Size(348, 50)
        Me.lblPriceLevels.TabIndex = 1
        Me.lblPriceLevels.Text = "Select a price level for each shift"
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(6, 325)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(345, 50)
        Me.lblErrorMessage.TabIndex = 2
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'pnlShifts
        '
        Me.pnlShifts.Controls.Add(Me.cmbShiftMapToPrice8)
        Me.pnlShifts.Controls.Add(Me.cmbShiftMapToPrice7)
        Me.pnlShifts.Controls.Add(Me.cmbShiftMapToPrice6)
        Me.pnlShifts.Controls.Add(Me.cmbShiftMapToPrice5)
        Me.pnlShifts.Controls.Add(Me.cmbShiftMapToPrice4)
        Me.pnlShifts.Controls.Add(Me.cmbShiftMapToPrice3)
        Me.pnlShifts.Controls.Add(Me.cmbShiftMapToPrice2)
        Me.pnlShifts.Controls.Add(Me.cmbShiftMapToPrice1)
        Me.pnlShifts.Controls.Add(Me.lblShift1)
        Me.pnlShifts.Controls.Add(Me.lblShift5)
        Me.pnlShifts.Controls.Add(Me.lblShift8)
        Me.pnlShifts.Controls.Add(Me.lblShift4)
        Me.pnlShifts.Controls.Add(Me.lblShift3)
        Me.pnlShifts.Controls.Add(Me.lblShift2)
        Me.pnlShifts.Controls.Add(Me.lblShift7)
        Me.pnlShifts.Controls.Add(Me.lblShift6)
        Me.pnlShifts.Location = New System.Drawing.Point(0, 18)
        Me.pnlShifts.Name = "pnlShifts"
        Me.pnlShifts.Size = New System.Drawing.Size(351, 254)
        Me.pnlShifts.TabIndex = 0
        '
        'cmbShiftMapToPrice8
        '
        Me.cmbShiftMapToPrice8.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbShiftMapToPrice8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShiftMapToPrice8.FormattingEnabled = True
        Me.cmbShiftMapToPrice8.Location = New System.Drawing.Point(162, 216)
        Me.cmbShiftMapToPrice8.Name = "cmbShiftMapToPrice8"
        Me.cmbShiftMapToPrice8.Size = New System.Drawing.Size(186, 23)
        Me.cmbShiftMapToPrice8.TabIndex = 15
        Me.cmbShiftMapToPrice8.Visible = False
        '
        'cmbShiftMapToPrice7
        '
        Me.cmbShiftMapToPrice7.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbShiftMapToPrice7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShiftMapToPrice7.FormattingEnabled = True
        Me.cmbShiftMapToPrice7.Location = New System.Drawing.Point(163, 185)
        Me.cmbShiftMapToPrice7.Name = "cmbShiftMapToPrice7"
        Me.cmbShiftMapToPrice7.Size = New System.Drawing.Size(186, 23)
        Me.cmbShiftMapToPrice7.TabIndex = 13
        Me.cmbShiftMapToPrice7.Visible = False
        '
        'cmbShiftMapToPrice6
        '
        Me.cmbShiftMapToPrice6.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbShiftMapToPrice6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShiftMapToPrice6.FormattingEnabled = True
        Me.cmbShiftMapToPrice6.Location = New System.Drawing.Point(163, 155)
        Me.cmbShiftMapToPrice6.Name = "cmbShiftMapToPrice6"
        Me.cmbShiftMapToPrice6.Size = New System.Drawing.Size(186, 23)
        Me.cmbShiftMapToPrice6.TabIndex = 11
        Me.cmbShiftMapToPrice6.Visible = False
        '
        'cmbShiftMapToPrice5
        '
        Me.cmbShiftMapToPrice5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbShiftMapToPrice5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShiftMapToPrice5.FormattingEnabled = True
        Me.cmbShiftMapToPrice5.Location = New System.Drawing.Point(163, 125)
        Me.cmbShiftMapToPrice5.Name = "cmbShiftMapToPrice5"
        Me.cmbShiftMapToPrice5.Size = New System.Drawing.Size(186, 23)
        Me.cmbShiftMapToPrice5.TabIndex = 9
        Me.cmbShiftMapToPrice5.Visible = False
        '
        'cmbShiftMapToPrice4
        '
        Me.cmbShiftMapToPrice4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbShiftMapToPrice4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShiftMapToPrice4.FormattingEnabled = True
        Me.cmbShiftMapToPrice4.Location = New System.Drawing.Point(163, 95)
        Me.cmbShiftMapToPrice4.Name = "cmbShiftMapToPrice4"
        Me.cmbShiftMapToPrice4.Size = New System.Drawing.Size(186, 23)
        Me.cmbShiftMapToPrice4.TabIndex = 7
        Me.cmbShiftMapToPrice4.Visible = False
        '
        'cmbShiftMapToPrice3
        '
        Me.cmbShiftMapToPrice3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbShiftMapToPrice3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShiftMapToPrice3.FormattingEnabled = True
        Me.cmbShiftMapToPrice3.Location = New System.Drawing.Point(163, 65)
        Me.cmbShiftMapToPrice3.Name = "cmbShiftMapToPrice3"
        Me.cmbShiftMapToPrice3.Size = New System.Drawing.Size(186, 23)
        Me.cmbShiftMapToPrice3.TabIndex = 5
        Me.cmbShiftMapToPrice3.Visible = False
        '
        'cmbShiftMapToPrice2
        '
        Me.cmbShiftMapToPrice2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbShiftMapToPrice2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShiftMapToPrice2.FormattingEnabled = True
        Me.cmbShiftMapToPrice2.Location = New System.Drawing.Point(163, 35)
        Me.cmbShiftMapToPrice2.Name = "cmbShiftMapToPrice2"
        Me.cmbShiftMapToPrice2.Size = New System.Drawing.Size(186, 23)
        Me.cmbShiftMapToPrice2.TabIndex = 3
        Me.cmbShiftMapToPrice2.Visible = False
        '
        'cmbShiftMapToPrice1
        '
        Me.cmbShiftMapToPrice1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbShiftMapToPrice1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShiftMapToPrice1.FormattingEnabled = True
        Me.cmbShiftMapToPrice1.Location = New System.Drawing.Point(163, 5)
        Me.cmbShiftMapToPrice1.Name = "cmbShiftMapToPrice1"
        Me.cmbShiftMapToPrice1.Size = New System.Drawing.Size(186, 23)
        Me.cmbShiftMapToPrice1.TabIndex = 1
        Me.cmbShiftMapToPrice1.Visible = False
        '
        'lblShift1
        '
        Me.lblShift1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShift1.Location = New System.Drawing.Point(3, 8)
        Me.lblShift1.Name = "lblShift1"
        Me.lblShift1.Size = New System.Drawing.Size(154, 22)
        Me.lblShift1.TabIndex = 0
        Me.lblShift1.Text = "Shift1"
        Me.lblShift1.Visible = False
        '
        'lblShift5
        '
        Me.lblShift5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShift5.Location = New System.Drawing.Point(3, 128)
        Me.lblShift5.Name = "lblShift5"
        Me.lblShift5.Size = New System.Drawing.Size(154, 22)
        Me.lblShift5.TabIndex = 8
        Me.lblShift5.Text = "Shift5"
        Me.lblShift5.Visible = False
        '
        'lblShift8
        '
        Me.lblShift8.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShift8.Location = New System.Drawing.Point(3, 219)
        Me.lblShift8.Name = "lblShift8"
        Me.lblShift8.Size = New System.Drawing.Size(154, 22)
        Me.lblShift8.TabIndex = 14
        Me.lblShift8.Text = "Shift8"
        Me.lblShift8.Visible = False
        '
        'lblShift4
        '
        Me.lblShift4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShift4.Location = New System.Drawing.Point(3, 98)
        Me.lblShift4.Name = "lblShift4"
        Me.lblShift4.Size = New System.Drawing.Size(154, 22)
        Me.lblShift4.TabIndex = 6
        Me.lblShift4.Text = "Shift4"
        Me.lblShift4.Visible = False
        '
        'lblShift3
        '
        Me.lblShift3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShift3.Location = New System.Drawing.Point(3, 68)
        Me.lblShift3.Name = "lblShift3"
        Me.lblShift3.Size = New System.Drawing.Size(154, 22)
        Me.lblShift3.TabIndex = 4
        Me.lblShift3.Text = "Shift3"
        Me.lblShift3.Visible = False
        '
        'lblShift2
        '
        Me.lblShift2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShift2.Location = New System.Drawing.Point(3, 38)
        Me.lblShift2.Name = "lblShift2"
        Me.lblShift2.Size = New System.Drawing.Size(154, 22)
        Me.lblShift2.TabIndex = 2
        Me.lblShift2.Text = "Shift2"
        Me.lblShift2.Visible = False
        '
        'lblShift7
        '
        Me.lblShift7.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShift7.Location = New System.Drawing.Point(3, 188)
        Me.lblShift7.Name = "lblShift7"
        Me.lblShift7.Size = New System.Drawing.Size(154, 22)
        Me.lblShift7.TabIndex = 12
        Me.lblShift7.Text = "Shift7"
        Me.lblShift7.Visible = False
        '
        'lblShift6
        '
        Me.lblShift6.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblShift6.Location = New System.Drawing.Point(3, 158)
        Me.lblShift6.Name = "lblShift6"
        Me.lblShift6.Size = New System.Drawing.Size(154, 22)
        Me.lblShift6.TabIndex = 10
        Me.lblShift6.Text = "Shift6"
        Me.lblShift6.Visible = False
        '
        'ShiftTierEnterPriceLevels
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lnkHelpText)
        Me.Controls.Add(Me.pnlShifts)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lblPriceLevels)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ShiftTierEnterPriceLevels"
        Me.Size = New System.Drawing.Size(351, 404)
        Me.pnlShifts.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkHelpText As System.Windows.Forms.LinkLabel
    Friend WithEvents lblPriceLevels As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents pnlShifts As System.Windows.Forms.Panel
    Friend WithEvents lblShift1 As System.Windows.Forms.Label
    Friend WithEvents lblShift5 As System.Windows.Forms.Label
    Friend WithEvents lblShift8 As System.Windows.Forms.Label
    Friend WithEvents lblShift4 As System.Windows.Forms.Label
    Friend WithEvents lblShift3 As System.Windows.Forms.Label
    Friend WithEvents lblShift2 As System.Windows.Forms.Label
    Friend WithEvents lblShift7 As System.Windows.Forms.Label
    Friend WithEvents lblShift6 As System.Windows.Forms.Label
    Friend WithEvents cmbShiftMapToPrice8 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbShiftMapToPrice7 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbShiftMapToPrice6 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbShiftMapToPrice5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbShiftMapToPrice4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbShiftMapToPrice3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbShiftMapToPrice2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbShiftMapToPrice1 As System.Windows.Forms.ComboBox

End Class
