<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemSelectPriceTierOption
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
        Me.cmdNo = New TorreTo.Shell.CommandButton()
        Me.cmdYes = New TorreTo.Shell.CommandButton()
        Me.lnkHelpLink = New System.Windows.Forms.LinkLabel()
        Me.cmdManagedLocally = New TorreTo.Shell.CommandButton()
        Me.SuspendLayout()
        '
        'cmdNo
        '
        Me.cmdNo.BackColor = System.Drawing.Color.White
        Me.cmdNo.ClickImage = Nothing
        Me.cmdNo.Description = "Set up the item price without using price tiers."
        Me.cmdNo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdNo.Image = Nothing
        Me.cmdNo.Location = New System.Drawing.Point(3, 73)
        Me.cmdNo.Name = "cmdNo"
        Me.cmdNo.Size = New System.Drawing.Size(334, 64)
        Me.cmdNo.StretchToFit = True
        Me.cmdNo.TabIndex = 1
        Me.cmdNo.Text = "No, this item does not use price tiers"
        '
        'cmdYes
        '
        Me.cmdYes.BackColor = System.Drawing.Color.White
        Me.cmdYes.ClickImage = Nothing
        Me.cmdYes.Description = "Enter prices for this item for all price tiers."
        Me.cmdYes.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdYes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdYes.Image = Nothing
        Me.cmdYes.Location = New System.Drawing.Point(3, 3)
        Me.cmdYes.Name = "cmdYes"
        Me.cmdYes.Size = New System.Drawing.Size(334, 64)
        Me.cmdYes.StretchToFit = True
        Me.cmdYes.TabIndex = 0
        Me.cmdYes.Text = "Yes, this item will use price tiers"
        '
        'lnkHelpLink
        '
        Me.lnkHelpLink.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkHelpLink.Location = New System.Drawing.Point(0, 269)
        Me.lnkHelpLink.Name = "lnkHelpLink"
        Me.lnkHelpLink.Size = New System.Drawing.Size(340, 15)
        Me.lnkHelpLink.TabIndex = 8
        Me.lnkHelpLink.TabStop = True
        Me.lnkHelpLink.Text = "What are price tiers?"
        Me.lnkHelpLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdManagedLocally
        '
        Me.cmdManagedLocally.BackColor = System.Drawing.Color.White
        Me.cmdManagedLocally.ClickImage = Nothing
        Me.cmdManagedLocally.Description = "Do not manage the price for this item via Change Management"
        Me.cmdManagedLocally.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManagedLocally.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManagedLocally.Image = Nothing
        Me.cmdManagedLocally.Location = New System.Drawing.Point(3, 143)
        Me.cmdManagedLocally.Name = "cmdManagedLocally"
        Me.cmdManagedLocally.Size = New System.Drawing.Size(334, 64)
        Me.cmdManagedLocally.StretchToFit = True
        Me.cmdManagedLocally.TabIndex = 9
        Me.cmdManagedLocally.Text = "No, this item's price will be managed locally."
        '
        'ItemSelectPriceTierOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdManagedLocally)
        Me.Controls.Add(Me.lnkHelpLink)
        Me.Controls.Add(Me.cmdNo)
        Me.Controls.Add(Me.cmdYes)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemSelectPriceTierOption"
        Me.Size = New System.Drawing.Size(340, 284)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdNo As TorreTo.Shell.CommandButton
    Friend WithEvents cmdYes As TorreTo.Shell.CommandButton
    Friend WithEvents lnkHelpLink As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdManagedLocally As TorreTo.Shell.CommandButton

End Class
