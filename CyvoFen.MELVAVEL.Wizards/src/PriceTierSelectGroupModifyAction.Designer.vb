Imports TorreTo.Shell

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class PriceTierSelectGroupModifyAction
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
        Me.cmdChangeName = New TorreTo.Shell.CommandButton
        Me.cmdAddorTurnOff = New TorreTo.Shell.CommandButton
        Me.cmdChangeSubscription = New TorreTo.Shell.CommandButton
        Me.cmdSetCategoryPriceTierGroup = New TorreTo.Shell.CommandButton
        Me.cmdChangePrices = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'cmdChangeName
        '
        Me.cmdChangeName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdChangeName.BackColor = System.Drawing.Color.White
        Me.cmdChangeName.ClickImage = Nothing
        Me.cmdChangeName.Description = "I want to change the name or description for this group or one of its tiers."
        Me.cmdChangeName.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdChangeName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdChangeName.Image = Nothing
        Me.cmdChangeName.Location = New System.Drawing.Point(3, 3)
        Me.cmdChangeName.Name = "cmdChangeName"
        Me.cmdChangeName.Size = New System.Drawing.Size(501, 64)
        Me.cmdChangeName.StretchToFit = True
        Me.cmdChangeName.TabIndex = 0
        Me.cmdChangeName.Text = "Change this groups name and description"
        '
        'cmdAddorTurnOff
        '
        Me.cmdAddorTurnOff.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddorTurnOff.BackColor = System.Drawing.Color.White
        Me.cmdAddorTurnOff.ClickImage = Nothing
        Me.cmdAddorTurnOff.Description = "I want to add a tier to this group or turn off an existing tier."
        Me.cmdAddorTurnOff.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdAddorTurnOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdAddorTurnOff.Image = Nothing
        Me.cmdAddorTurnOff.Location = New System.Drawing.Point(3, 73)
        Me.cmdAddorTurnOff.Name = "cmdAddorTurnOff"
        Me.cmdAddorTurnOff.Size = New System.Drawing.Size(501, 64)
        Me.cmdAddorTurnOff.StretchToFit = True
        Me.cmdAddorTurnOff.TabIndex = 1
        Me.cmdAddorTurnOff.Text = "Add or turn off a price tier"
        '
        'cmdChangeSubscription
        '
        Me.cmdChangeSubscription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdChangeSubscription.BackColor = System.Drawing.Color.White
        Me.cmdChangeSubscription.ClickImage = Nothing
        Me.cmdChangeSubscription.Description = "I want to change the tier a restaurant is subscribed to."
        Me.cmdChangeSubscription.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdChangeSubscription.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdChangeSubscription.Image = Nothing
        Me.cmdChangeSubscription.Location = New System.Drawing.Point(3, 283)
        Me.cmdChangeSubscription.Name = "cmdChangeSubscription"
        Me.cmdChangeSubscription.Size = New System.Drawing.Size(501, 64)
        Me.cmdChangeSubscription.StretchToFit = True
        Me.cmdChangeSubscription.TabIndex = 4
        Me.cmdChangeSubscription.Text = "Manage site subscriptions"
        '
        'cmdSetCategoryPriceTierGroup
        '
        Me.cmdSetCategoryPriceTierGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSetCategoryPriceTierGroup.BackColor = System.Drawing.Color.White
        Me.cmdSetCategoryPriceTierGroup.ClickImage = Nothing
        Me.cmdSetCategoryPriceTierGroup.Description = "I want to move items into this group. <br>You can select items to move by major " & _
            "and minor category."
        Me.cmdSetCategoryPriceTierGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdSetCategoryPriceTierGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdSetCategoryPriceTierGroup.Image = Nothing
        Me.cmdSetCategoryPriceTierGroup.Location = New System.Drawing.Point(3, 213)
        Me.cmdSetCategoryPriceTierGroup.Name = "cmdSetCategoryPriceTierGroup"
        Me.cmdSetCategoryPriceTierGroup.Size = New System.Drawing.Size(501, 64)
        Me.cmdSetCategoryPriceTierGroup.StretchToFit = True
        Me.cmdSetCategoryPriceTierGroup.TabIndex = 3
        Me.cmdSetCategoryPriceTierGroup.Text = "Move items from another group into this group"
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
        Me.cmdChangePrices.Location = New System.Drawing.Point(3, 143)
        Me.cmdChangePrices.Name = "cmdChangePrices"
        Me.cmdChangePrices.Size = New System.Drawing.Size(501, 64)
        Me.cmdChangePrices.StretchToFit = True
        Me.cmdChangePrices.TabIndex = 2
        Me.cmdChangePrices.Text = "Change item prices"
        '
        'PriceTierSelectGroupModifyAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdChangePrices)
        Me.Controls.Add(Me.cmdSetCategoryPriceTierGroup)
        Me.Controls.Add(Me.cmdChangeSubscription)
        Me.Controls.Add(Me.cmdAddorTurnOff)
        Me.Controls.Add(Me.cmdChangeName)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "PriceTierSelectGroupModifyAction"
        Me.Size = New System.Drawing.Size(507, 358)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdChangeName As TorreTo.Shell.CommandButton
    Friend WithEvents cmdAddorTurnOff As TorreTo.Shell.CommandButton
    Friend WithEvents cmdChangeSubscription As TorreTo.Shell.CommandButton
    Friend WithEvents cmdSetCategoryPriceTierGroup As TorreTo.Shell.CommandButton
    Friend WithEvents cmdChangePrices As TorreTo.Shell.CommandButton

End Class
