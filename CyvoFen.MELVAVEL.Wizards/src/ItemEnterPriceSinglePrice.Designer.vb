<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemEnterPriceSinglePrice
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
        Me.lblHeaderText = New System.Windows.Forms.Label
        Me.txtItemNumber = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblErrorMessage = New System.Windows.Forms.Label
        Me.cmdManagePrices = New TorreTo.Shell.CommandButton
        Me.SuspendLayout()
        '
        'lblHeaderText
        '
        Me.lblHeaderText.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeaderText.Location = New System.Drawing.Point(0, 0)
        Me.lblHeaderText.Name = "lblHeaderText"
        Me.lblHeaderText.Size = New System.Drawing.Size(500, 15)
        Me.lblHeaderText.TabIndex = 0
        Me.lblHeaderText.Text = "Enter the price of this item "
        Me.lblHeaderText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtItemNumber
        '
        Me.txtItemNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtItemNumber.Border.Class = "TextBoxBorder"
        Me.txtItemNumber.Location = New System.Drawing.Point(3, 18)
        Me.txtItemNumber.MaxLength = 32767
        Me.txtItemNumber.Name = "txtItemNumber"
        Me.txtItemNumber.Size = New System.Drawing.Size(494, 23)
        Me.txtItemNumber.TabIndex = 1
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 143)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(491, 50)
        Me.lblErrorMessage.TabIndex = 2
        Me.lblErrorMessage.Visible = False
        '
        'cmdManagePrices
        '
        Me.cmdManagePrices.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdManagePrices.BackColor = System.Drawing.Color.White
        Me.cmdManagePrices.ClickImage = Nothing
        Me.cmdManagePrices.Description = "Click here to use a different pricing model for this item."
        Me.cmdManagePrices.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdManagePrices.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(2, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.cmdManagePrices.Image = Nothing
        Me.cmdManagePrices.Location = New System.Drawing.Point(3, 233)
        Me.cmdManagePrices.Name = "cmdManagePrices"
        Me.cmdManagePrices.Size = New System.Drawing.Size(494, 64)
        Me.cmdManagePrices.StretchToFit = True
        Me.cmdManagePrices.TabIndex = 3
        Me.cmdManagePrices.Text = "Change pricing model"
        '
        'ItemEnterPriceSinglePrice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdManagePrices)
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.txtItemNumber)
        Me.Controls.Add(Me.lblHeaderText)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ItemEnterPriceSinglePrice"
        Me.Size = New System.Drawing.Size(500, 300)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblHeaderText As System.Windows.Forms.Label
    Friend WithEvents txtItemNumber As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents cmdManagePrices As TorreTo.Shell.CommandButton

End Class
