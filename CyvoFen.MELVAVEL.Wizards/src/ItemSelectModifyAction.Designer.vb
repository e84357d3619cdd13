<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemSelectModifyAction
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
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
        Me.cmdManagePrices = New TorreTo.Shell.CommandButton()
        Me.cmdManageSettings = New TorreTo.Shell.CommandButton()
        Me.cmdUnlinkItemFromButtons = New TorreTo.Shell.CommandButton()
        Me.cmdOnOff = New TorreTo.Shell.CommandButton()
        Me.cmdManageItemTags = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdManagePrices
        '
        Me.cmdManagePrices.BackColor = System.Drawing.Color.White
        Me.cmdManagePrices.ClickImage = Nothing
        Me.cmdManagePrices.Description = "Modify item prices or price settings."
        Me.cmdManagePrices.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdManagePrices.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManagePrices.Image = Nothing
        Me.cmdManagePrices.Location = New System.Drawing.Point(3, 73)
        Me.cmdManagePrices.Name = "cmdManagePrices"
        Me.cmdManagePrices.Size = New System.Drawing.Size(494, 64)
        Me.cmdManagePrices.StretchToFit = True
        Me.cmdManagePrices.TabIndex = 1
        Me.cmdManagePrices.Text = "Manage item prices"
        '
        'cmdManageSettings
        '
        Me.cmdManageSettings.BackColor = System.Drawing.Color.White
        Me.cmdManageSettings.ClickImage = Nothing
        Me.cmdManageSettings.Description = "Settings include prices, discounts, taxes, etc."
        Me.cmdManageSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdManageSettings.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageSettings.Image = Nothing
        Me.cmdManageSettings.Location = New System.Drawing.Point(3, 3)
        Me.cmdManageSettings.Name = "cmdManageSettings"
        Me.cmdManageSettings.Size = New System.Drawing.Size(494, 64)
        Me.cmdManageSettings.StretchToFit = True
        Me.cmdManageSettings.TabIndex = 0
        Me.cmdManageSettings.Text = "Manage all item settings"
        '
        'cmdUnlinkItemFromButtons
        '
        Me.cmdUnlinkItemFromButtons.BackColor = System.Drawing.Color.White
        Me.cmdUnlinkItemFromButtons.ClickImage = Nothing
        Me.cmdUnlinkItemFromButtons.Description = "Unlink this item from any buttons that use it. Link buttons that use it to a diffe" & _
    "rent item."
        Me.cmdUnlinkItemFromButtons.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdUnlinkItemFromButtons.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdUnlinkItemFromButtons.Image = Nothing
        Me.cmdUnlinkItemFromButtons.Location = New System.Drawing.Point(3, 143)
        Me.cmdUnlinkItemFromButtons.Name = "cmdUnlinkItemFromButtons"
        Me.cmdUnlinkItemFromButtons.Size = New System.Drawing.Size(494, 64)
        Me.cmdUnlinkItemFromButtons.StretchToFit = True
        Me.cmdUnlinkItemFromButtons.TabIndex = 2
        Me.cmdUnlinkItemFromButtons.Text = "Unlink item from button(s)"
        '
        'cmdOnOff
        '
        Me.cmdOnOff.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOnOff.BackColor = System.Drawing.Color.White
        Me.cmdOnOff.ClickImage = Nothing
        Me.cmdOnOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdOnOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdOnOff.Image = Nothing
        Me.cmdOnOff.Location = New System.Drawing.Point(3, 283)
        Me.cmdOnOff.Name = "cmdOnOff"
        Me.cmdOnOff.Size = New System.Drawing.Size(494, 64)
        Me.cmdOnOff.StretchToFit = True
        Me.cmdOnOff.TabIndex = 3
        Me.cmdOnOff.Text = "On/Off"
        '
        'cmdManageItemTags
        '
        Me.cmdManageItemTags.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdManageItemTags.BackColor = System.Drawing.Color.White
        Me.cmdManageItemTags.ClickImage = Nothing
        Me.cmdManageItemTags.Description = "Assign item tags"
        Me.cmdManageItemTags.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdManageItemTags.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManageItemTags.Image = Nothing
        Me.cmdManageItemTags.Location = New System.Drawing.Point(3, 213)
        Me.cmdManageItemTags.Name = "cmdManageItemTags"
        Me.cmdManageItemTags.Size = New System.Drawing.Size(494, 64)
        Me.cmdManageItemTags.StretchToFit = True
        Me.cmdManageItemTags.TabIndex = 4
        Me.cmdManageItemTags.Text = "Manage item tags"
        '
        'ItemSelectModifyAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdManageItemTags)
        Me.Controls.Add(Me.cmdOnOff)
        Me.Controls.Add(Me.cmdUnlinkItemFromButtons)
        Me.Controls.Add(Me.cmdManagePrices)
        Me.Controls.Add(Me.cmdManageSettings)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemSelectModifyAction"
        Me.Size = New System.Drawing.Size(500, 361)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdManagePrices As TorreTo.Shell.CommandButton
    Friend WithEvents cmdManageSettings As TorreTo.Shell.CommandButton
    Friend WithEvents cmdUnlinkItemFromButtons As TorreTo.Shell.CommandButton
    Friend WithEvents cmdOnOff As TorreTo.Shell.CommandButton
    Friend WithEvents cmdManageItemTags As TorreTo.Shell.CommandButton
End Class
