<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Public Class ButtonFunctionChooseGiftCardOptions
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
        Me.optReloadGiftCard = New CyvoFen.MELVAVEL.Wizards.VistaRadioButton()
        Me.optActivateGiftCard = New CyvoFen.MELVAVEL.Wizards.VistaRadioButton()
        Me.SuspendLayout()
        '
        'optReloadGiftCard
        '
        Me.optReloadGiftCard.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optReloadGiftCard.BackColor = System.Drawing.Color.White
        Me.optReloadGiftCard.Description = ""
        Me.optReloadGiftCard.Image = Nothing
        Me.optReloadGiftCard.ImageType = CyvoFen.MELVAVEL.Wizards.VistaRadioButton.ImageTypes.CheckShield
        Me.optReloadGiftCard.Location = New System.Drawing.Point(3, 89)
        Me.optReloadGiftCard.Name = "optReloadGiftCard"
        Me.optReloadGiftCard.Size = New System.Drawing.Size(461, 80)
        Me.optReloadGiftCard.TabIndex = 1
        Me.optReloadGiftCard.Text = "Reload"
        '
        'optActivateGiftCard
        '
        Me.optActivateGiftCard.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optActivateGiftCard.BackColor = System.Drawing.Color.White
        Me.optActivateGiftCard.Description = ""
        Me.optActivateGiftCard.Image = Nothing
        Me.optActivateGiftCard.ImageType = CyvoFen.MELVAVEL.Wizards.VistaRadioButton.ImageTypes.CheckShield
        Me.optActivateGiftCard.Location = New System.Drawing.Point(3, 3)
        Me.optActivateGiftCard.Name = "optActivateGiftCard"
        Me.optActivateGiftCard.Size = New System.Drawing.Size(461, 80)
        Me.optActivateGiftCard.TabIndex = 0
        Me.optActivateGiftCard.Text = "Activate"
        '
        'ButtonFunctionChooseGiftCardOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.optReloadGiftCard)
        Me.Controls.Add(Me.optActivateGiftCard)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonFunctionChooseGiftCardOptions"
        Me.Size = New System.Drawing.Size(467, 190)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optReloadGiftCard As CyvoFen.MELVAVEL.Wizards.VistaRadioButton
    Friend WithEvents optActivateGiftCard As CyvoFen.MELVAVEL.Wizards.VistaRadioButton

End Class
