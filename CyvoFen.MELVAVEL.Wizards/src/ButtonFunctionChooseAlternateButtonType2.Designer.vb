<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ButtonFunctionChooseAlternateButtonType2
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    'Form overrides dispose to clean up the component list.
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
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
    Private components As Global.System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.optCompAlt = New CyvoFen.MELVAVEL.Wizards.VistaRadioButton()
        Me.optReopenHighlight = New CyvoFen.MELVAVEL.Wizards.VistaRadioButton()
        Me.SuspendLayout()
        '
        'optCompAlt
        '
        Me.optCompAlt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optCompAlt.BackColor = System.Drawing.Color.White
        Me.optCompAlt.Description = ""
        Me.optCompAlt.Image = Nothing
        Me.optCompAlt.ImageType = CyvoFen.MELVAVEL.Wizards.VistaRadioButton.ImageTypes.CheckShield
        Me.optCompAlt.Location = New System.Drawing.Point(3, 0)
        Me.optCompAlt.Name = "optCompAlt"
        Me.optCompAlt.Size = New System.Drawing.Size(451, 74)
        Me.optCompAlt.TabIndex = 4
        Me.optCompAlt.Text = "Comp To Alt"
        '
        'optReopenHighlight
        '
        Me.optReopenHighlight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optReopenHighlight.BackColor = System.Drawing.Color.White
        Me.optReopenHighlight.Description = ""
        Me.optReopenHighlight.Image = Nothing
        Me.optReopenHighlight.ImageType = CyvoFen.MELVAVEL.Wizards.VistaRadioButton.ImageTypes.CheckShield
        Me.optReopenHighlight.Location = New System.Drawing.Point(3, 80)
        Me.optReopenHighlight.Name = "optReopenHighlight"
        Me.optReopenHighlight.Size = New System.Drawing.Size(451, 64)
        Me.optReopenHighlight.TabIndex = 5
        Me.optReopenHighlight.Text = "Reopen Highlight"
        '
        'ButtonFunctionChooseAlternateButtonType2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.optCompAlt)
        Me.Controls.Add(Me.optReopenHighlight)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonFunctionChooseAlternateButtonType2"
        Me.Size = New System.Drawing.Size(457, 158)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optCompAlt As CyvoFen.MELVAVEL.Wizards.VistaRadioButton
    Friend WithEvents optReopenHighlight As CyvoFen.MELVAVEL.Wizards.VistaRadioButton

End Class
