<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ButtonFunctionChooseHighlightColor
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
        Me.optYellow = New CyvoFen.MELVAVEL.Wizards.VistaRadioButton()
        Me.optRed = New CyvoFen.MELVAVEL.Wizards.VistaRadioButton()
        Me.optMagenta = New CyvoFen.MELVAVEL.Wizards.VistaRadioButton()
        Me.optGreen = New CyvoFen.MELVAVEL.Wizards.VistaRadioButton()
        Me.optNone = New CyvoFen.MELVAVEL.Wizards.VistaRadioButton()
        Me.SuspendLayout()
        '
        'optYellow
        '
        Me.optYellow.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optYellow.BackColor = System.Drawing.Color.White
        Me.optYellow.Description = ""
        Me.optYellow.Image = Nothing
        Me.optYellow.ImageType = CyvoFen.MELVAVEL.Wizards.VistaRadioButton.ImageTypes.CheckShield
        Me.optYellow.Location = New System.Drawing.Point(3, 112)
        Me.optYellow.Name = "optYellow"
        Me.optYellow.Size = New System.Drawing.Size(451, 50)
        Me.optYellow.TabIndex = 1
        Me.optYellow.Text = "Yellow"
        '
        'optRed
        '
        Me.optRed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optRed.BackColor = System.Drawing.Color.White
        Me.optRed.Description = ""
        Me.optRed.Image = Nothing
        Me.optRed.ImageType = CyvoFen.MELVAVEL.Wizards.VistaRadioButton.ImageTypes.CheckShield
        Me.optRed.Location = New System.Drawing.Point(3, 168)
        Me.optRed.Name = "optRed"
        Me.optRed.Size = New System.Drawing.Size(451, 50)
        Me.optRed.TabIndex = 2
        Me.optRed.Text = "Red"
        '
        'optMagenta
        '
        Me.optMagenta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optMagenta.BackColor = System.Drawing.Color.White
        Me.optMagenta.Description = ""
        Me.optMagenta.Image = Nothing
        Me.optMagenta.ImageType = CyvoFen.MELVAVEL.Wizards.VistaRadioButton.ImageTypes.CheckShield
        Me.optMagenta.Location = New System.Drawing.Point(3, 224)
        Me.optMagenta.Name = "optMagenta"
        Me.optMagenta.Size = New System.Drawing.Size(451, 50)
        Me.optMagenta.TabIndex = 3
        Me.optMagenta.Text = "Magenta"
        '
        'optGreen
        '
        Me.optGreen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optGreen.BackColor = System.Drawing.Color.White
        Me.optGreen.Description = ""
        Me.optGreen.Image = Nothing
        Me.optGreen.ImageType = CyvoFen.MELVAVEL.Wizards.VistaRadioButton.ImageTypes.CheckShield
        Me.optGreen.Location = New System.Drawing.Point(3, 56)
        Me.optGreen.Name = "optGreen"
        Me.optGreen.Size = New System.Drawing.Size(451, 50)
        Me.optGreen.TabIndex = 0
        Me.optGreen.Text = "Green"
        '
        'optNone
        '
        Me.optNone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optNone.BackColor = System.Drawing.Color.White
        Me.optNone.Description = ""
        Me.optNone.Image = Nothing
        Me.optNone.ImageType = CyvoFen.MELVAVEL.Wizards.VistaRadioButton.ImageTypes.CheckShield
        Me.optNone.Location = New System.Drawing.Point(3, 0)
        Me.optNone.Name = "optNone"
        Me.optNone.Size = New System.Drawing.Size(526, 50)
        Me.optNone.TabIndex = 4
        Me.optNone.Text = "None"
        '
        'ButtonFunctionChooseHighlightColor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.optNone)
        Me.Controls.Add(Me.optYellow)
        Me.Controls.Add(Me.optRed)
        Me.Controls.Add(Me.optMagenta)
        Me.Controls.Add(Me.optGreen)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonFunctionChooseHighlightColor"
        Me.Size = New System.Drawing.Size(457, 285)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optMagenta As CyvoFen.MELVAVEL.Wizards.VistaRadioButton
    Friend WithEvents optGreen As CyvoFen.MELVAVEL.Wizards.VistaRadioButton
    Friend WithEvents optYellow As CyvoFen.MELVAVEL.Wizards.VistaRadioButton
    Friend WithEvents optRed As CyvoFen.MELVAVEL.Wizards.VistaRadioButton
    Friend WithEvents optNone As CyvoFen.MELVAVEL.Wizards.VistaRadioButton
End Class
