<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class DeploymentSelectType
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
        Me.cmdDeployAll = New TorreTo.Shell.CommandButton()
        Me.cmdDeployItems = New TorreTo.Shell.CommandButton()
        Me.cmdDeployPrices = New TorreTo.Shell.CommandButton()
        Me.cmdDeployTaxRates = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdDeployAll
        '
        Me.cmdDeployAll.BackColor = System.Drawing.Color.White
        Me.cmdDeployAll.ClickImage = Nothing
        Me.cmdDeployAll.Description = "All menu screens, items, and prices will be sent to the site."
        Me.cmdDeployAll.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdDeployAll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdDeployAll.Image = Nothing
        Me.cmdDeployAll.Location = New System.Drawing.Point(3, 3)
        Me.cmdDeployAll.Name = "cmdDeployAll"
        Me.cmdDeployAll.Size = New System.Drawing.Size(416, 64)
        Me.cmdDeployAll.StretchToFit = True
        Me.cmdDeployAll.TabIndex = 1
        Me.cmdDeployAll.Text = "Deploy all menu screens, items, and update prices"
        '
        'cmdDeployItems
        '
        Me.cmdDeployItems.BackColor = System.Drawing.Color.White
        Me.cmdDeployItems.ClickImage = Nothing
        Me.cmdDeployItems.Description = "Items and prices will be sent to the site."
        Me.cmdDeployItems.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdDeployItems.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdDeployItems.Image = Nothing
        Me.cmdDeployItems.Location = New System.Drawing.Point(3, 73)
        Me.cmdDeployItems.Name = "cmdDeployItems"
        Me.cmdDeployItems.Size = New System.Drawing.Size(416, 64)
        Me.cmdDeployItems.StretchToFit = True
        Me.cmdDeployItems.TabIndex = 2
        Me.cmdDeployItems.Text = "Deploy items and update prices"
        '
        'cmdDeployPrices
        '
        Me.cmdDeployPrices.BackColor = System.Drawing.Color.White
        Me.cmdDeployPrices.ClickImage = Nothing
        Me.cmdDeployPrices.Description = "Item prices will be updated at the site. "
        Me.cmdDeployPrices.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdDeployPrices.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdDeployPrices.Image = Nothing
        Me.cmdDeployPrices.Location = New System.Drawing.Point(3, 143)
        Me.cmdDeployPrices.Name = "cmdDeployPrices"
        Me.cmdDeployPrices.Size = New System.Drawing.Size(416, 64)
        Me.cmdDeployPrices.StretchToFit = True
        Me.cmdDeployPrices.TabIndex = 3
        Me.cmdDeployPrices.Text = "Update prices only"
        '
        'cmdDeployTaxRates
        '
        Me.cmdDeployTaxRates.BackColor = System.Drawing.Color.White
        Me.cmdDeployTaxRates.ClickImage = Nothing
        Me.cmdDeployTaxRates.Description = "Tax rates will be sent to the site."
        Me.cmdDeployTaxRates.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdDeployTaxRates.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdDeployTaxRates.Image = Nothing
        Me.cmdDeployTaxRates.Location = New System.Drawing.Point(3, 213)
        Me.cmdDeployTaxRates.Name = "cmdDeployTaxRates"
        Me.cmdDeployTaxRates.Size = New System.Drawing.Size(416, 64)
        Me.cmdDeployTaxRates.StretchToFit = True
        Me.cmdDeployTaxRates.TabIndex = 4
        Me.cmdDeployTaxRates.Text = "Deploy tax rates"
        '
        'DeploymentSelectType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdDeployTaxRates)
        Me.Controls.Add(Me.cmdDeployPrices)
        Me.Controls.Add(Me.cmdDeployItems)
        Me.Controls.Add(Me.cmdDeployAll)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "DeploymentSelectType"
        Me.Size = New System.Drawing.Size(422, 285)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdDeployAll As TorreTo.Shell.CommandButton
    Friend WithEvents cmdDeployItems As TorreTo.Shell.CommandButton
    Friend WithEvents cmdDeployPrices As TorreTo.Shell.CommandButton
    Friend WithEvents cmdDeployTaxRates As TorreTo.Shell.CommandButton

End Class
