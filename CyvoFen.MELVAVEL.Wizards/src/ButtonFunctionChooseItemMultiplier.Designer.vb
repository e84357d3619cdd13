<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ButtonFunctionChooseItemMultiplier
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
        Me.optBanquetMultiplier = New CyvoFen.MELVAVEL.Wizards.VistaRadioButton()
        Me.optGeneralMultiplier = New CyvoFen.MELVAVEL.Wizards.VistaRadioButton()
        Me.optWeightScale = New CyvoFen.MELVAVEL.Wizards.VistaRadioButton()
        Me.SuspendLayout()
        '
        'optBanquetMultiplier
        '
        Me.optBanquetMultiplier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optBanquetMultiplier.BackColor = System.Drawing.Color.White
        Me.optBanquetMultiplier.Description = ""
        Me.optBanquetMultiplier.Image = Nothing
        Me.optBanquetMultiplier.ImageType = CyvoFen.MELVAVEL.Wizards.VistaRadioButton.ImageTypes.CheckShield
        Me.optBanquetMultiplier.Location = New System.Drawing.Point(3, 89)
        Me.optBanquetMultiplier.Name = "optBanquetMultiplier"
        Me.optBanquetMultiplier.Size = New System.Drawing.Size(461, 80)
        Me.optBanquetMultiplier.TabIndex = 1
        Me.optBanquetMultiplier.Text = "Banquet Multiplier"
        '
        'optGeneralMultiplier
        '
        Me.optGeneralMultiplier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optGeneralMultiplier.BackColor = System.Drawing.Color.White
        Me.optGeneralMultiplier.Description = ""
        Me.optGeneralMultiplier.Image = Nothing
        Me.optGeneralMultiplier.ImageType = CyvoFen.MELVAVEL.Wizards.VistaRadioButton.ImageTypes.CheckShield
        Me.optGeneralMultiplier.Location = New System.Drawing.Point(3, 3)
        Me.optGeneralMultiplier.Name = "optGeneralMultiplier"
        Me.optGeneralMultiplier.Size = New System.Drawing.Size(461, 80)
        Me.optGeneralMultiplier.TabIndex = 0
        Me.optGeneralMultiplier.Text = "General Multiplier"
        '
        'optWeightScale
        '
        Me.optWeightScale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optWeightScale.BackColor = System.Drawing.Color.White
        Me.optWeightScale.Description = ""
        Me.optWeightScale.Image = Nothing
        Me.optWeightScale.ImageType = CyvoFen.MELVAVEL.Wizards.VistaRadioButton.ImageTypes.CheckShield
        Me.optWeightScale.Location = New System.Drawing.Point(3, 175)
        Me.optWeightScale.Name = "optWeightScale"
        Me.optWeightScale.Size = New System.Drawing.Size(461, 80)
        Me.optWeightScale.TabIndex = 2
        Me.optWeightScale.Text = "Weight Scale"
        '
        'ButtonFunctionChooseItemMultiplier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.optWeightScale)
        Me.Controls.Add(Me.optBanquetMultiplier)
        Me.Controls.Add(Me.optGeneralMultiplier)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonFunctionChooseItemMultiplier"
        Me.Size = New System.Drawing.Size(467, 356)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents optBanquetMultiplier As CyvoFen.MELVAVEL.Wizards.VistaRadioButton
    Friend WithEvents optGeneralMultiplier As CyvoFen.MELVAVEL.Wizards.VistaRadioButton
    Friend WithEvents optWeightScale As CyvoFen.MELVAVEL.Wizards.VistaRadioButton
End Class
