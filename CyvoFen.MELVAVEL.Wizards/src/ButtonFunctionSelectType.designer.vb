<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class ButtonFunctionSelectType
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
        Me.cmdChangePayment = New TorreTo.Shell.CommandButton()
        Me.cmdChangeTime = New TorreTo.Shell.CommandButton()
        Me.cmdChangeScreen = New TorreTo.Shell.CommandButton()
        Me.cmdGiftCard = New TorreTo.Shell.CommandButton()
        Me.cmdShowMoreOptions = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdChangePayment
        '
        Me.cmdChangePayment.BackColor = System.Drawing.Color.White
        Me.cmdChangePayment.ClickImage = Nothing
        Me.cmdChangePayment.Description = "This button will adjust the price of a sales item or take an advanced payment."
        Me.cmdChangePayment.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdChangePayment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdChangePayment.Image = Nothing
        Me.cmdChangePayment.Location = New System.Drawing.Point(3, 213)
        Me.cmdChangePayment.Name = "cmdChangePayment"
        Me.cmdChangePayment.Size = New System.Drawing.Size(476, 64)
        Me.cmdChangePayment.StretchToFit = True
        Me.cmdChangePayment.TabIndex = 3
        Me.cmdChangePayment.Text = "Apply an adjustment or advanced payment "
        '
        'cmdChangeTime
        '
        Me.cmdChangeTime.BackColor = System.Drawing.Color.White
        Me.cmdChangeTime.ClickImage = Nothing
        Me.cmdChangeTime.Description = "This button will delay or expedite the time an item is sent. "
        Me.cmdChangeTime.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdChangeTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdChangeTime.Image = Nothing
        Me.cmdChangeTime.Location = New System.Drawing.Point(3, 143)
        Me.cmdChangeTime.Name = "cmdChangeTime"
        Me.cmdChangeTime.Size = New System.Drawing.Size(476, 64)
        Me.cmdChangeTime.StretchToFit = True
        Me.cmdChangeTime.TabIndex = 2
        Me.cmdChangeTime.Text = "Change the time a sales item is sent to a prep station"
        '
        'cmdChangeScreen
        '
        Me.cmdChangeScreen.BackColor = System.Drawing.Color.White
        Me.cmdChangeScreen.ClickImage = Nothing
        Me.cmdChangeScreen.Description = "This button will take POS users to an alternate screen or menu."
        Me.cmdChangeScreen.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdChangeScreen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdChangeScreen.Image = Nothing
        Me.cmdChangeScreen.Location = New System.Drawing.Point(3, 73)
        Me.cmdChangeScreen.Name = "cmdChangeScreen"
        Me.cmdChangeScreen.Size = New System.Drawing.Size(476, 64)
        Me.cmdChangeScreen.StretchToFit = True
        Me.cmdChangeScreen.TabIndex = 1
        Me.cmdChangeScreen.Text = "Send a POS user to an alternate screen or menu"
        '
        'cmdGiftCard
        '
        Me.cmdGiftCard.BackColor = System.Drawing.Color.White
        Me.cmdGiftCard.ClickImage = Nothing
        Me.cmdGiftCard.Description = "This  button will activate or reload a gift card."
        Me.cmdGiftCard.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdGiftCard.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdGiftCard.Image = Nothing
        Me.cmdGiftCard.Location = New System.Drawing.Point(3, 3)
        Me.cmdGiftCard.Name = "cmdGiftCard"
        Me.cmdGiftCard.Size = New System.Drawing.Size(476, 64)
        Me.cmdGiftCard.StretchToFit = True
        Me.cmdGiftCard.TabIndex = 0
        Me.cmdGiftCard.Text = "Activate or reload a gift card"
        '
        'cmdShowMoreOptions
        '
        Me.cmdShowMoreOptions.BackColor = System.Drawing.Color.White
        Me.cmdShowMoreOptions.ClickImage = Nothing
        Me.cmdShowMoreOptions.Description = "I want to view other types of special function buttons."
        Me.cmdShowMoreOptions.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdShowMoreOptions.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdShowMoreOptions.Image = Nothing
        Me.cmdShowMoreOptions.Location = New System.Drawing.Point(3, 283)
        Me.cmdShowMoreOptions.Name = "cmdShowMoreOptions"
        Me.cmdShowMoreOptions.Size = New System.Drawing.Size(476, 64)
        Me.cmdShowMoreOptions.StretchToFit = True
        Me.cmdShowMoreOptions.TabIndex = 4
        Me.cmdShowMoreOptions.Text = "I do not see the button I need, show me more options"
        '
        'ButtonFunctionSelectType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdShowMoreOptions)
        Me.Controls.Add(Me.cmdChangePayment)
        Me.Controls.Add(Me.cmdChangeTime)
        Me.Controls.Add(Me.cmdChangeScreen)
        Me.Controls.Add(Me.cmdGiftCard)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonFunctionSelectType"
        Me.Size = New System.Drawing.Size(482, 374)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdChangePayment As TorreTo.Shell.CommandButton
    Friend WithEvents cmdChangeTime As TorreTo.Shell.CommandButton
    Friend WithEvents cmdChangeScreen As TorreTo.Shell.CommandButton
    Friend WithEvents cmdGiftCard As TorreTo.Shell.CommandButton
    Friend WithEvents cmdShowMoreOptions As TorreTo.Shell.CommandButton

End Class
