<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class ButtonFunctionChooseAlternateAction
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
        Me.optMenu = New CyvoFen.MELVAVEL.Wizards.VistaRadioButton()
        Me.optOrderScreen = New CyvoFen.MELVAVEL.Wizards.VistaRadioButton()
        Me.optPaidOut = New CyvoFen.MELVAVEL.Wizards.VistaRadioButton()
        Me.SuspendLayout()
        '
        'optMenu
        '
        Me.optMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optMenu.BackColor = System.Drawing.Color.White
        Me.optMenu.Description = ""
        Me.optMenu.Image = Nothing
        Me.optMenu.ImageType = CyvoFen.MELVAVEL.Wizards.VistaRadioButton.ImageTypes.CheckShield
        Me.optMenu.Location = New System.Drawing.Point(3, 89)
        Me.optMenu.Name = "optMenu"
        Me.optMenu.Size = New System.Drawing.Size(461, 80)
        Me.optMenu.TabIndex = 1
        Me.optMenu.Text = "Menu"
        '
        'optOrderScreen
        '
        Me.optOrderScreen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optOrderScreen.BackColor = System.Drawing.Color.White
        Me.optOrderScreen.Description = ""
        Me.optOrderScreen.Image = Nothing
        Me.optOrderScreen.ImageType = CyvoFen.MELVAVEL.Wizards.VistaRadioButton.ImageTypes.CheckShield
        Me.optOrderScreen.Location = New System.Drawing.Point(3, 3)
        Me.optOrderScreen.Name = "optOrderScreen"
        Me.optOrderScreen.Size = New System.Drawing.Size(461, 80)
        Me.optOrderScreen.TabIndex = 0
        Me.optOrderScreen.Text = "Order Screen"
        '
        'optPaidOut
        '
        Me.optPaidOut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optPaidOut.BackColor = System.Drawing.Color.White
        Me.optPaidOut.Description = ""
        Me.optPaidOut.Image = Nothing
        Me.optPaidOut.ImageType = CyvoFen.MELVAVEL.Wizards.VistaRadioButton.ImageTypes.CheckShield
        Me.optPaidOut.Location = New System.Drawing.Point(3, 175)
        Me.optPaidOut.Name = "optPaidOut"
        Me.optPaidOut.Size = New System.Drawing.Size(461, 80)
        Me.optPaidOut.TabIndex = 2
        Me.optPaidOut.Text = "Paid Out"
        '
        'ButtonFunctionChooseAlternateAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.optPaidOut)
        Me.Controls.Add(Me.optMenu)
        Me.Controls.Add(Me.optOrderScreen)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonFunctionChooseAlternateAction"
        Me.Size = New System.Drawing.Size(467, 275)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optMenu As VistaRadioButton
    Friend WithEvents optOrderScreen As VistaRadioButton
    Friend WithEvents optPaidOut As VistaRadioButton
End Class
