Imports TorreTo.Shell

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class ConceptEnterButtonColors
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    'ConceptEnterButtonColors overrides dispose to clean up the component list.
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
        Me.lblColor1 = New System.Windows.Forms.Label()
        Me.lblColor13 = New System.Windows.Forms.Label()
        Me.lblColor14 = New System.Windows.Forms.Label()
        Me.lblColor12 = New System.Windows.Forms.Label()
        Me.lblColor11 = New System.Windows.Forms.Label()
        Me.lblColor10 = New System.Windows.Forms.Label()
        Me.lblColor9 = New System.Windows.Forms.Label()
        Me.lblColor8 = New System.Windows.Forms.Label()
        Me.lblColor7 = New System.Windows.Forms.Label()
        Me.lblColor6 = New System.Windows.Forms.Label()
        Me.lblColor5 = New System.Windows.Forms.Label()
        Me.lblColor4 = New System.Windows.Forms.Label()
        Me.lblColor3 = New System.Windows.Forms.Label()
        Me.lblColor2 = New System.Windows.Forms.Label()
        Me.cmbPosiColor1 = New POSButtonComboBox()
        Me.cmbPosiColor5 = New POSButtonComboBox()
        Me.cmbPosiColor3 = New POSButtonComboBox()
        Me.cmbPosiColor2 = New POSButtonComboBox()
        Me.cmbPosiColor4 = New POSButtonComboBox()
        Me.cmbPosiColor6 = New POSButtonComboBox()
        Me.cmbPosiColor14 = New POSButtonComboBox()
        Me.cmbPosiColor13 = New POSButtonComboBox()
        Me.cmbPosiColor11 = New POSButtonComboBox()
        Me.cmbPosiColor9 = New POSButtonComboBox()
        Me.cmbPosiColor10 = New POSButtonComboBox()
        Me.cmbPosiColor12 = New POSButtonComboBox()
        Me.cmbPosiColor8 = New POSButtonComboBox()
        Me.cmbPosiColor7 = New POSButtonComboBox()
        Me.pnlColors = New System.Windows.Forms.Panel()
        Me.pbShield = New System.Windows.Forms.PictureBox()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.pnlColors.SuspendLayout()
        CType(Me.pbShield, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblColor1
        '
        Me.lblColor1.AutoSize = True
        Me.lblColor1.Location = New System.Drawing.Point(3, 6)
        Me.lblColor1.Name = "lblColor1"
        Me.lblColor1.Size = New System.Drawing.Size(45, 15)
        Me.lblColor1.TabIndex = 0
        Me.lblColor1.Text = "Color 1"
        '
        'lblColor13
        '
        Me.lblColor13.AutoSize = True
        Me.lblColor13.Location = New System.Drawing.Point(221, 156)
        Me.lblColor13.Name = "lblColor13"
        Me.lblColor13.Size = New System.Drawing.Size(51, 15)
        Me.lblColor13.TabIndex = 24
        Me.lblColor13.Text = "Color 13"
        '
        'lblColor14
        '
        Me.lblColor14.AutoSize = True
        Me.lblColor14.Location = New System.Drawing.Point(221, 186)
        Me.lblColor14.Name = "lblColor14"
        Me.lblColor14.Size = New System.Drawing.Size(51, 15)
        Me.lblColor14.TabIndex = 26
        Me.lblColor14.Text = "Color 14"
        '
        'lblColor12
        '
        Me.lblColor12.AutoSize = True
        Me.lblColor12.Location = New System.Drawing.Point(221, 126)
        Me.lblColor12.Name = "lblColor12"
        Me.lblColor12.Size = New System.Drawing.Size(51, 15)
        Me.lblColor12.TabIndex = 22
        Me.lblColor12.Text = "Color 12"
        '
        'lblColor11
        '
        Me.lblColor11.AutoSize = True
        Me.lblColor11.Location = New System.Drawing.Point(221, 96)
        Me.lblColor11.Name = "lblColor11"
        Me.lblColor11.Size = New System.Drawing.Size(51, 15)
        Me.lblColor11.TabIndex = 20
        Me.lblColor11.Text = "Color 11"
        '
        'lblColor10
        '
        Me.lblColor10.AutoSize = True
        Me.lblColor10.Location = New System.Drawing.Point(221, 66)
        Me.lblColor10.Name = "lblColor10"
        Me.lblColor10.Size = New System.Drawing.Size(51, 15)
        Me.lblColor10.TabIndex = 18
        Me.lblColor10.Text = "Color 10"
        '
        'lblColor9
        '
        Me.lblColor9.AutoSize = True
        Me.lblColor9.Location = New System.Drawing.Point(221, 36)
        Me.lblColor9.Name = "lblColor9"
        Me.lblColor9.Size = New System.Drawing.Size(45, 15)
        Me.lblColor9.TabIndex = 16
        Me.lblColor9.Text = "Color 9"
        '
        'lblColor8
        '
        Me.lblColor8.AutoSize = True
        Me.lblColor8.Location = New System.Drawing.Point(221, 6)
        Me.lblColor8.Name = "lblColor8"
        Me.lblColor8.Size = New System.Drawing.Size(45, 15)
        Me.lblColor8.TabIndex = 14
        Me.lblColor8.Text = "Color 8"
        '
        'lblColor7
        '
        Me.lblColor7.AutoSize = True
        Me.lblColor7.Location = New System.Drawing.Point(3, 186)
        Me.lblColor7.Name = "lblColor7"
        Me.lblColor7.Size = New System.Drawing.Size(45, 15)
        Me.lblColor7.TabIndex = 12
        Me.lblColor7.Text = "Color 7"
        '
        'lblColor6
        '
        Me.lblColor6.AutoSize = True
        Me.lblColor6.Location = New System.Drawing.Point(3, 156)
        Me.lblColor6.Name = "lblColor6"
        Me.lblColor6.Size = New System.Drawing.Size(45, 15)
        Me.lblColor6.TabIndex = 10
        Me.lblColor6.Text = "Color 6"
        '
        'lblColor5
        '
        Me.lblColor5.AutoSize = True
        Me.lblColor5.Location = New System.Drawing.Point(3, 126)
        Me.lblColor5.Name = "lblColor5"
        Me.lblColor5.Size = New System.Drawing.Size(45, 15)
        Me.lblColor5.TabIndex = 8
        Me.lblColor5.Text = "Color 5"
        '
        'lblColor4
        '
        Me.lblColor4.AutoSize = True
        Me.lblColor4.Location = New System.Drawing.Point(3, 96)
        Me.lblColor4.Name = "lblColor4"
        Me.lblColor4.Size = New System.Drawing.Size(45, 15)
        Me.lblColor4.TabIndex = 6
        Me.lblColor4.Text = "Color 4"
        '
        'lblColor3
        '
        Me.lblColor3.AutoSize = True
        Me.lblColor3.Location = New System.Drawing.Point(3, 66)
        Me.lblColor3.Name = "lblColor3"
        Me.lblColor3.Size = New System.Drawing.Size(45, 15)
        Me.lblColor3.TabIndex = 4
        Me.lblColor3.Text = "Color 3"
        '
        'lblColor2
        '
        Me.lblColor2.AutoSize = True
        Me.lblColor2.Location = New System.Drawing.Point(3, 36)
        Me.lblColor2.Name = "lblColor2"
        Me.lblColor2.Size = New System.Drawing.Size(45, 15)
        Me.lblColor2.TabIndex = 2
        Me.lblColor2.Text = "Color 2"
        '
        'cmbPosiColor1
        '
        Me.cmbPosiColor1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbPosiColor1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPosiColor1.FormattingEnabled = True
        Me.cmbPosiColor1.Location = New System.Drawing.Point(54, 3)
        Me.cmbPosiColor1.Name = "cmbPosiColor1"
        Me.cmbPosiColor1.Size = New System.Drawing.Size(155, 24)
        Me.cmbPosiColor1.TabIndex = 1
        '
        'cmbPosiColor5
        '
        Me.cmbPosiColor5.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbPosiColor5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPosiColor5.FormattingEnabled = True
        Me.cmbPosiColor5.Location = New System.Drawing.Point(54, 123)
        Me.cmbPosiColor5.Name = "cmbPosiColor5"
        Me.cmbPosiColor5.Size = New System.Drawing.Size(155, 24)
        Me.cmbPosiColor5.TabIndex = 9
        '
        'cmbPosiColor3
        '
        Me.cmbPosiColor3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbPosiColor3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPosiColor3.FormattingEnabled = True
        Me.cmbPosiColor3.Location = New System.Drawing.Point(54, 63)
        Me.cmbPosiColor3.Name = "cmbPosiColor3"
        Me.cmbPosiColor3.Size = New System.Drawing.Size(155, 24)
        Me.cmbPosiColor3.TabIndex = 5
        '
        'cmbPosiColor2
        '
        Me.cmbPosiColor2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbPosiColor2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPosiColor2.FormattingEnabled = True
        Me.cmbPosiColor2.Location = New System.Drawing.Point(54, 33)
        Me.cmbPosiColor2.Name = "cmbPosiColor2"
        Me.cmbPosiColor2.Size = New System.Drawing.Size(155, 24)
        Me.cmbPosiColor2.TabIndex = 3
        '
        'cmbPosiColor4
        '
        Me.cmbPosiColor4.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbPosiColor4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPosiColor4.FormattingEnabled = True
        Me.cmbPosiColor4.Location = New System.Drawing.Point(54, 93)
        Me.cmbPosiColor4.Name = "cmbPosiColor4"
        Me.cmbPosiColor4.Size = New System.Drawing.Size(155, 24)
        Me.cmbPosiColor4.TabIndex = 7
        '
        'cmbPosiColor6
        '
        Me.cmbPosiColor6.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbPosiColor6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPosiColor6.FormattingEnabled = True
        Me.cmbPosiColor6.Location = New System.Drawing.Point(54, 153)
        Me.cmbPosiColor6.Name = "cmbPosiColor6"
        Me.cmbPosiColor6.Size = New System.Drawing.Size(155, 24)
        Me.cmbPosiColor6.TabIndex = 11
        '
        'cmbPosiColor14
        '
        Me.cmbPosiColor14.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbPosiColor14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPosiColor14.FormattingEnabled = True
        Me.cmbPosiColor14.Location = New System.Drawing.Point(272, 183)
        Me.cmbPosiColor14.Name = "cmbPosiColor14"
        Me.cmbPosiColor14.Size = New System.Drawing.Size(155, 24)
        Me.cmbPosiColor14.TabIndex = 27
        '
        'cmbPosiColor13
        '
        Me.cmbPosiColor13.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbPosiColor13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPosiColor13.FormattingEnabled = True
        Me.cmbPosiColor13.Location = New System.Drawing.Point(272, 153)
        Me.cmbPosiColor13.Name = "cmbPosiColor13"
        Me.cmbPosiColor13.Size = New System.Drawing.Size(155, 24)
        Me.cmbPosiColor13.TabIndex = 25
        '
        'cmbPosiColor11
        '
        Me.cmbPosiColor11.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbPosiColor11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPosiColor11.FormattingEnabled = True
        Me.cmbPosiColor11.Location = New System.Drawing.Point(272, 93)
        Me.cmbPosiColor11.Name = "cmbPosiColor11"
        Me.cmbPosiColor11.Size = New System.Drawing.Size(155, 24)
        Me.cmbPosiColor11.TabIndex = 21
        '
        'cmbPosiColor9
        '
        Me.cmbPosiColor9.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbPosiColor9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPosiColor9.FormattingEnabled = True
        Me.cmbPosiColor9.Location = New System.Drawing.Point(272, 33)
        Me.cmbPosiColor9.Name = "cmbPosiColor9"
        Me.cmbPosiColor9.Size = New System.Drawing.Size(155, 24)
        Me.cmbPosiColor9.TabIndex = 17
        '
        'cmbPosiColor10
        '
        Me.cmbPosiColor10.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbPosiColor10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPosiColor10.FormattingEnabled = True
        Me.cmbPosiColor10.Location = New System.Drawing.Point(272, 63)
        Me.cmbPosiColor10.Name = "cmbPosiColor10"
        Me.cmbPosiColor10.Size = New System.Drawing.Size(155, 24)
        Me.cmbPosiColor10.TabIndex = 19
        '
        'cmbPosiColor12
        '
        Me.cmbPosiColor12.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbPosiColor12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPosiColor12.FormattingEnabled = True
        Me.cmbPosiColor12.Location = New System.Drawing.Point(272, 123)
        Me.cmbPosiColor12.Name = "cmbPosiColor12"
        Me.cmbPosiColor12.Size = New System.Drawing.Size(155, 24)
        Me.cmbPosiColor12.TabIndex = 23
        '
        'cmbPosiColor8
        '
        Me.cmbPosiColor8.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbPosiColor8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPosiColor8.FormattingEnabled = True
        Me.cmbPosiColor8.Location = New System.Drawing.Point(272, 3)
        Me.cmbPosiColor8.Name = "cmbPosiColor8"
        Me.cmbPosiColor8.Size = New System.Drawing.Size(155, 24)
        Me.cmbPosiColor8.TabIndex = 15
        '
        'cmbPosiColor7
        '
        Me.cmbPosiColor7.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbPosiColor7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPosiColor7.FormattingEnabled = True
        Me.cmbPosiColor7.Location = New System.Drawing.Point(54, 186)
        Me.cmbPosiColor7.Name = "cmbPosiColor7"
        Me.cmbPosiColor7.Size = New System.Drawing.Size(155, 24)
        Me.cmbPosiColor7.TabIndex = 13
        '
        'pnlColors
        '
        Me.pnlColors.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlColors.Controls.Add(Me.cmbPosiColor1)
        Me.pnlColors.Controls.Add(Me.cmbPosiColor7)
        Me.pnlColors.Controls.Add(Me.lblColor1)
        Me.pnlColors.Controls.Add(Me.cmbPosiColor14)
        Me.pnlColors.Controls.Add(Me.lblColor13)
        Me.pnlColors.Controls.Add(Me.cmbPosiColor13)
        Me.pnlColors.Controls.Add(Me.lblColor14)
        Me.pnlColors.Controls.Add(Me.cmbPosiColor11)
        Me.pnlColors.Controls.Add(Me.lblColor12)
        Me.pnlColors.Controls.Add(Me.cmbPosiColor9)
        Me.pnlColors.Controls.Add(Me.lblColor11)
        Me.pnlColors.Controls.Add(Me.cmbPosiColor10)
        Me.pnlColors.Controls.Add(Me.lblColor10)
        Me.pnlColors.Controls.Add(Me.cmbPosiColor12)
        Me.pnlColors.Controls.Add(Me.lblColor9)
        Me.pnlColors.Controls.Add(Me.cmbPosiColor8)
        Me.pnlColors.Controls.Add(Me.lblColor8)
        Me.pnlColors.Controls.Add(Me.cmbPosiColor6)
        Me.pnlColors.Controls.Add(Me.lblColor7)
        Me.pnlColors.Controls.Add(Me.cmbPosiColor4)
        Me.pnlColors.Controls.Add(Me.lblColor6)
        Me.pnlColors.Controls.Add(Me.cmbPosiColor2)
        Me.pnlColors.Controls.Add(Me.lblColor5)
        Me.pnlColors.Controls.Add(Me.cmbPosiColor3)
        Me.pnlColors.Controls.Add(Me.lblColor4)
        Me.pnlColors.Controls.Add(Me.cmbPosiColor5)
        Me.pnlColors.Controls.Add(Me.lblColor3)
        Me.pnlColors.Controls.Add(Me.lblColor2)
        Me.pnlColors.Location = New System.Drawing.Point(3, 3)
        Me.pnlColors.Name = "pnlColors"
        Me.pnlColors.Size = New System.Drawing.Size(453, 225)
        Me.pnlColors.TabIndex = 0
        '
        'pbShield
        '
        Me.pbShield.Location = New System.Drawing.Point(9, 235)
        Me.pbShield.Name = "pbShield"
        Me.pbShield.Size = New System.Drawing.Size(32, 32)
        Me.pbShield.TabIndex = 10
        Me.pbShield.TabStop = False
        '
        'lblWarning
        '
        Me.lblWarning.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblWarning.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblWarning.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblWarning.Location = New System.Drawing.Point(47, 242)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(409, 20)
        Me.lblWarning.TabIndex = 11
        Me.lblWarning.Text = "Colors must be the same order in your POSitouch database." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ConceptEnterButtonColors
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.pbShield)
        Me.Controls.Add(Me.pnlColors)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ConceptEnterButtonColors"
        Me.Size = New System.Drawing.Size(459, 277)
        Me.pnlColors.ResumeLayout(False)
        Me.pnlColors.PerformLayout()
        CType(Me.pbShield, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblColor1 As System.Windows.Forms.Label
    Friend WithEvents lblColor13 As System.Windows.Forms.Label
    Friend WithEvents lblColor14 As System.Windows.Forms.Label
    Friend WithEvents lblColor12 As System.Windows.Forms.Label
    Friend WithEvents lblColor11 As System.Windows.Forms.Label
    Friend WithEvents lblColor10 As System.Windows.Forms.Label
    Friend WithEvents lblColor9 As System.Windows.Forms.Label
    Friend WithEvents lblColor8 As System.Windows.Forms.Label
    Friend WithEvents lblColor7 As System.Windows.Forms.Label
    Friend WithEvents lblColor6 As System.Windows.Forms.Label
    Friend WithEvents lblColor5 As System.Windows.Forms.Label
    Friend WithEvents lblColor4 As System.Windows.Forms.Label
    Friend WithEvents lblColor3 As System.Windows.Forms.Label
    Friend WithEvents lblColor2 As System.Windows.Forms.Label
    Friend WithEvents cmbPosiColor1 As POSButtonComboBox
    Friend WithEvents cmbPosiColor5 As POSButtonComboBox
    Friend WithEvents cmbPosiColor3 As POSButtonComboBox
    Friend WithEvents cmbPosiColor2 As POSButtonComboBox
    Friend WithEvents cmbPosiColor4 As POSButtonComboBox
    Friend WithEvents cmbPosiColor6 As POSButtonComboBox
    Friend WithEvents cmbPosiColor14 As POSButtonComboBox
    Friend WithEvents cmbPosiColor13 As POSButtonComboBox
    Friend WithEvents cmbPosiColor11 As POSButtonComboBox
    Friend WithEvents cmbPosiColor9 As POSButtonComboBox
    Friend WithEvents cmbPosiColor10 As POSButtonComboBox
    Friend WithEvents cmbPosiColor12 As POSButtonComboBox
    Friend WithEvents cmbPosiColor8 As POSButtonComboBox
    Friend WithEvents cmbPosiColor7 As POSButtonComboBox
    Friend WithEvents pnlColors As System.Windows.Forms.Panel
    Friend WithEvents pbShield As System.Windows.Forms.PictureBox
    Friend WithEvents lblWarning As System.Windows.Forms.Label

End Class
