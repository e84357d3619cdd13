<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriceTierAddNew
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
        Me.cmdDoneWithPriceTiers = New TorreTo.Shell.CommandButton()
        Me.cmdAddNewPriceTier = New TorreTo.Shell.CommandButton()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdDoneWithPriceTiers
        '
        Me.cmdDoneWithPriceTiers.BackColor = System.Drawing.Color.White
        Me.cmdDoneWithPriceTiers.ClickImage = Nothing
        Me.cmdDoneWithPriceTiers.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdDoneWithPriceTiers.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdDoneWithPriceTiers.Image = Nothing
        Me.cmdDoneWithPriceTiers.Location = New System.Drawing.Point(3, 73)
        Me.cmdDoneWithPriceTiers.Name = "cmdDoneWithPriceTiers"
        Me.cmdDoneWithPriceTiers.Size = New System.Drawing.Size(343, 64)
        Me.cmdDoneWithPriceTiers.StretchToFit = True
        Me.cmdDoneWithPriceTiers.TabIndex = 1
        Me.cmdDoneWithPriceTiers.Text = "I'm done adding price tiers"
        '
        'cmdAddNewPriceTier
        '
        Me.cmdAddNewPriceTier.BackColor = System.Drawing.Color.White
        Me.cmdAddNewPriceTier.ClickImage = Nothing
        Me.cmdAddNewPriceTier.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddNewPriceTier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddNewPriceTier.Image = Nothing
        Me.cmdAddNewPriceTier.Location = New System.Drawing.Point(3, 3)
        Me.cmdAddNewPriceTier.Name = "cmdAddNewPriceTier"
        Me.cmdAddNewPriceTier.Size = New System.Drawing.Size(343, 64)
        Me.cmdAddNewPriceTier.StretchToFit = True
        Me.cmdAddNewPriceTier.TabIndex = 0
        Me.cmdAddNewPriceTier.Text = "Add another price tier"
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(10, 153)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(323, 50)
        Me.lblErrorMessage.TabIndex = 8
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'PriceTierAddNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.cmdDoneWithPriceTiers)
        Me.Controls.Add(Me.cmdAddNewPriceTier)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "PriceTierAddNew"
        Me.Size = New System.Drawing.Size(349, 267)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdAddNewPriceTier As TorreTo.Shell.CommandButton
    Friend WithEvents cmdDoneWithPriceTiers As TorreTo.Shell.CommandButton
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label

End Class
