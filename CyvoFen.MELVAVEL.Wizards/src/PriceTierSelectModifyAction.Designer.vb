<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class PriceTierSelectModifyAction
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
        Me.cmdTurnOnOff = New TorreTo.Shell.CommandButton()
        Me.cmdChangeAll = New TorreTo.Shell.CommandButton()
        Me.cmdChangePrices = New TorreTo.Shell.CommandButton()
        Me.cmdChangeSubscription = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdTurnOnOff
        '
        Me.cmdTurnOnOff.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTurnOnOff.BackColor = System.Drawing.Color.White
        Me.cmdTurnOnOff.ClickImage = Nothing
        Me.cmdTurnOnOff.Description = "Set at runtime"
        Me.cmdTurnOnOff.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdTurnOnOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdTurnOnOff.Image = Nothing
        Me.cmdTurnOnOff.Location = New System.Drawing.Point(3, 212)
        Me.cmdTurnOnOff.Name = "cmdTurnOnOff"
        Me.cmdTurnOnOff.Size = New System.Drawing.Size(385, 64)
        Me.cmdTurnOnOff.StretchToFit = True
        Me.cmdTurnOnOff.TabIndex = 2
        Me.cmdTurnOnOff.Text = "Set at runtime"
        '
        'cmdChangeAll
        '
        Me.cmdChangeAll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdChangeAll.BackColor = System.Drawing.Color.White
        Me.cmdChangeAll.ClickImage = Nothing
        Me.cmdChangeAll.Description = "Settings include item prices, tier subscriptions, etc."
        Me.cmdChangeAll.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdChangeAll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdChangeAll.Image = Nothing
        Me.cmdChangeAll.Location = New System.Drawing.Point(3, 3)
        Me.cmdChangeAll.Name = "cmdChangeAll"
        Me.cmdChangeAll.Size = New System.Drawing.Size(385, 64)
        Me.cmdChangeAll.StretchToFit = True
        Me.cmdChangeAll.TabIndex = 0
        Me.cmdChangeAll.Text = "Manage all price tier settings"
        '
        'cmdChangePrices
        '
        Me.cmdChangePrices.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdChangePrices.BackColor = System.Drawing.Color.White
        Me.cmdChangePrices.ClickImage = Nothing
        Me.cmdChangePrices.Description = "I want to change item prices."
        Me.cmdChangePrices.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdChangePrices.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdChangePrices.Image = Nothing
        Me.cmdChangePrices.Location = New System.Drawing.Point(3, 73)
        Me.cmdChangePrices.Name = "cmdChangePrices"
        Me.cmdChangePrices.Size = New System.Drawing.Size(385, 64)
        Me.cmdChangePrices.StretchToFit = True
        Me.cmdChangePrices.TabIndex = 1
        Me.cmdChangePrices.Text = "Change item prices"
        '
        'cmdChangeSubscription
        '
        Me.cmdChangeSubscription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdChangeSubscription.BackColor = System.Drawing.Color.White
        Me.cmdChangeSubscription.ClickImage = Nothing
        Me.cmdChangeSubscription.Description = "I want to change the price tier of a restaurant or multiple restaurants."
        Me.cmdChangeSubscription.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdChangeSubscription.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdChangeSubscription.Image = Nothing
        Me.cmdChangeSubscription.Location = New System.Drawing.Point(3, 142)
        Me.cmdChangeSubscription.Name = "cmdChangeSubscription"
        Me.cmdChangeSubscription.Size = New System.Drawing.Size(385, 64)
        Me.cmdChangeSubscription.StretchToFit = True
        Me.cmdChangeSubscription.TabIndex = 3
        Me.cmdChangeSubscription.Text = "Subscribe a site to a different price tier"
        '
        'PriceTierSelectModifyAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdChangeSubscription)
        Me.Controls.Add(Me.cmdChangePrices)
        Me.Controls.Add(Me.cmdTurnOnOff)
        Me.Controls.Add(Me.cmdChangeAll)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "PriceTierSelectAction"
        Me.Size = New System.Drawing.Size(391, 284)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdChangeAll As TorreTo.Shell.CommandButton
    Friend WithEvents cmdTurnOnOff As TorreTo.Shell.CommandButton
    Friend WithEvents cmdChangePrices As TorreTo.Shell.CommandButton
    Friend WithEvents cmdChangeSubscription As TorreTo.Shell.CommandButton
End Class
