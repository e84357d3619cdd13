<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class ButtonFunctionChooseAlternateButtonType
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
        Me.cmdShowMoreOptions = New TorreTo.Shell.CommandButton()
        Me.optPreviousOrder = New CyvoFen.MELVAVEL.Wizards.VistaRadioButton()
        Me.optChangeNumberInParty = New CyvoFen.MELVAVEL.Wizards.VistaRadioButton()
        Me.optTimePricing = New CyvoFen.MELVAVEL.Wizards.VistaRadioButton()
        Me.optPLUItemLookup = New CyvoFen.MELVAVEL.Wizards.VistaRadioButton()
        Me.SuspendLayout()
        '
        'cmdShowMoreOptions
        '
        Me.cmdShowMoreOptions.BackColor = System.Drawing.Color.White
        Me.cmdShowMoreOptions.ClickImage = Nothing
        Me.cmdShowMoreOptions.Description = "I want to view other types of special function buttons."
        Me.cmdShowMoreOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdShowMoreOptions.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdShowMoreOptions.Image = Nothing
        Me.cmdShowMoreOptions.Location = New System.Drawing.Point(0, 283)
        Me.cmdShowMoreOptions.Name = "cmdShowMoreOptions"
        Me.cmdShowMoreOptions.Size = New System.Drawing.Size(457, 64)
        Me.cmdShowMoreOptions.StretchToFit = True
        Me.cmdShowMoreOptions.TabIndex = 5
        Me.cmdShowMoreOptions.Text = "I do not see the function I need, show me more options"
        '
        'optPreviousOrder
        '
        Me.optPreviousOrder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optPreviousOrder.BackColor = System.Drawing.Color.White
        Me.optPreviousOrder.Description = ""
        Me.optPreviousOrder.Image = Nothing
        Me.optPreviousOrder.ImageType = CyvoFen.MELVAVEL.Wizards.VistaRadioButton.ImageTypes.CheckShield
        Me.optPreviousOrder.Location = New System.Drawing.Point(3, 73)
        Me.optPreviousOrder.Name = "optPreviousOrder"
        Me.optPreviousOrder.Size = New System.Drawing.Size(451, 74)
        Me.optPreviousOrder.TabIndex = 1
        Me.optPreviousOrder.Text = "Previous Order"
        '
        'optChangeNumberInParty
        '
        Me.optChangeNumberInParty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optChangeNumberInParty.BackColor = System.Drawing.Color.White
        Me.optChangeNumberInParty.Description = ""
        Me.optChangeNumberInParty.Image = Nothing
        Me.optChangeNumberInParty.ImageType = CyvoFen.MELVAVEL.Wizards.VistaRadioButton.ImageTypes.CheckShield
        Me.optChangeNumberInParty.Location = New System.Drawing.Point(3, 143)
        Me.optChangeNumberInParty.Name = "optChangeNumberInParty"
        Me.optChangeNumberInParty.Size = New System.Drawing.Size(451, 64)
        Me.optChangeNumberInParty.TabIndex = 2
        Me.optChangeNumberInParty.Text = "Change number in party"
        '
        'optTimePricing
        '
        Me.optTimePricing.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optTimePricing.BackColor = System.Drawing.Color.White
        Me.optTimePricing.Description = ""
        Me.optTimePricing.Image = Nothing
        Me.optTimePricing.ImageType = CyvoFen.MELVAVEL.Wizards.VistaRadioButton.ImageTypes.CheckShield
        Me.optTimePricing.Location = New System.Drawing.Point(3, 213)
        Me.optTimePricing.Name = "optTimePricing"
        Me.optTimePricing.Size = New System.Drawing.Size(451, 64)
        Me.optTimePricing.TabIndex = 3
        Me.optTimePricing.Text = "Time Pricing"
        '
        'optPLUItemLookup
        '
        Me.optPLUItemLookup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optPLUItemLookup.BackColor = System.Drawing.Color.White
        Me.optPLUItemLookup.Description = ""
        Me.optPLUItemLookup.Image = Nothing
        Me.optPLUItemLookup.ImageType = CyvoFen.MELVAVEL.Wizards.VistaRadioButton.ImageTypes.CheckShield
        Me.optPLUItemLookup.Location = New System.Drawing.Point(3, 3)
        Me.optPLUItemLookup.Name = "optPLUItemLookup"
        Me.optPLUItemLookup.Size = New System.Drawing.Size(451, 64)
        Me.optPLUItemLookup.TabIndex = 0
        Me.optPLUItemLookup.Text = "PLU lookup"
        '
        'ButtonFunctionChooseAlternateButtonType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdShowMoreOptions)
        Me.Controls.Add(Me.optPreviousOrder)
        Me.Controls.Add(Me.optChangeNumberInParty)
        Me.Controls.Add(Me.optTimePricing)
        Me.Controls.Add(Me.optPLUItemLookup)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonFunctionChooseAlternateButtonType"
        Me.Size = New System.Drawing.Size(457, 361)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optTimePricing As VistaRadioButton
    Friend WithEvents optPLUItemLookup As VistaRadioButton
    Friend WithEvents optPreviousOrder As VistaRadioButton
    Friend WithEvents optChangeNumberInParty As VistaRadioButton
    Friend WithEvents cmdShowMoreOptions As TorreTo.Shell.CommandButton
End Class
