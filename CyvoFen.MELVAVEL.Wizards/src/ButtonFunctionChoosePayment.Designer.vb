<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonFunctionChoosePayment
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

    Friend WithEvents optAdjustment As VistaRadioButton
    Friend WithEvents optAdvancedDeposit As VistaRadioButton
    Friend WithEvents lblErrorMessage As Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.optAdjustment = New VistaRadioButton()
        Me.optAdvancedDeposit = New VistaRadioButton()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'optAdjustment
        '
        Me.optAdjustment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optAdjustment.BackColor = System.Drawing.Color.White
        Me.optAdjustment.Description = ""
        Me.optAdjustment.Image = Nothing
        Me.optAdjustment.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optAdjustment.Location = New System.Drawing.Point(3, 89)
        Me.optAdjustment.Name = "optAdjustment"
        Me.optAdjustment.Size = New System.Drawing.Size(461, 80)
        Me.optAdjustment.TabIndex = 1
        Me.optAdjustment.Text = "Adjust"
        '
        'optAdvancedDeposit
        '
        Me.optAdvancedDeposit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optAdvancedDeposit.BackColor = System.Drawing.Color.White
        Me.optAdvancedDeposit.Description = ""
        Me.optAdvancedDeposit.Image = Nothing
        Me.optAdvancedDeposit.ImageType = VistaRadioButton.ImageTypes.CheckShield
        Me.optAdvancedDeposit.Location = New System.Drawing.Point(3, 3)
        Me.optAdvancedDeposit.Name = "optAdvancedDeposit"
        Me.optAdvancedDeposit.Size = New System.Drawing.Size(461, 80)
        Me.optAdvancedDeposit.TabIndex = 0
        Me.optAdvancedDeposit.Text = "Deposit"
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 172)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(461, 50)
        Me.lblErrorMessage.TabIndex = 2
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'ButtonFunctionChoosePayment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.optAdjustment)
        Me.Controls.Add(Me.optAdvancedDeposit)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonFunctionChoosePayment"
        Me.Size = New System.Drawing.Size(467, 226)
        Me.ResumeLayout(False)

    End Sub

End Class
