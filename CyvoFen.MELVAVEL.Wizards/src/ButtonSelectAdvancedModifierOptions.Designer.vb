<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonSelectAdvancedModifierOptions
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

    'Required by the Wizard Page Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Wizard Page Designer
    'It can be modified using the Wizard Page Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpGratuity = New System.Windows.Forms.GroupBox()
        Me.ckIncludeInServiceCharge2 = New System.Windows.Forms.CheckBox()
        Me.ckIncludeInGratuityCalculations = New System.Windows.Forms.CheckBox()
        Me.ckIncludeInServiceCharge = New System.Windows.Forms.CheckBox()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.grpCustomerAndCoverCountOptions = New System.Windows.Forms.GroupBox()
        Me.lblSetCoverDescription = New System.Windows.Forms.Label()
        Me.lblCoverCount = New System.Windows.Forms.Label()
        Me.lblCustomerCount = New System.Windows.Forms.Label()
        Me.txtNumberCustomers = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtCovers = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblHowManyCoversDoesThisItemAddToCoverCount = New System.Windows.Forms.Label()
        Me.lblHowManyCustomersDoesThisItemAddToCustomerCount = New System.Windows.Forms.Label()
        Me.ckCoversFromItemPrice = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpGratuity.SuspendLayout()
        Me.grpCustomerAndCoverCountOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGratuity
        '
        Me.grpGratuity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGratuity.Controls.Add(Me.ckIncludeInServiceCharge2)
        Me.grpGratuity.Controls.Add(Me.ckIncludeInGratuityCalculations)
        Me.grpGratuity.Controls.Add(Me.ckIncludeInServiceCharge)
        Me.grpGratuity.Location = New System.Drawing.Point(0, 0)
        Me.grpGratuity.Name = "grpGratuity"
        Me.grpGratuity.Size = New System.Drawing.Size(499, 97)
        Me.grpGratuity.TabIndex = 0
        Me.grpGratuity.TabStop = False
        Me.grpGratuity.Text = "Gratuity and service charge options"
        '
        'ckIncludeInServiceCharge2
        '
        Me.ckIncludeInServiceCharge2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckIncludeInServiceCharge2.Location = New System.Drawing.Point(6, 45)
        Me.ckIncludeInServiceCharge2.Name = "ckIncludeInServiceCharge2"
        Me.ckIncludeInServiceCharge2.Size = New System.Drawing.Size(487, 20)
        Me.ckIncludeInServiceCharge2.TabIndex = 2
        Me.ckIncludeInServiceCharge2.Text = "Include this item in service charge 2 calculations"
        Me.ckIncludeInServiceCharge2.UseVisualStyleBackColor = True
        '
        'ckIncludeInGratuityCalculations
        '
        Me.ckIncludeInGratuityCalculations.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckIncludeInGratuityCalculations.Location = New System.Drawing.Point(6, 69)
        Me.ckIncludeInGratuityCalculations.Name = "ckIncludeInGratuityCalculations"
        Me.ckIncludeInGratuityCalculations.Size = New System.Drawing.Size(487, 20)
        Me.ckIncludeInGratuityCalculations.TabIndex = 1
        Me.ckIncludeInGratuityCalculations.Text = "Include this item in gratuity calculations"
        Me.ckIncludeInGratuityCalculations.UseVisualStyleBackColor = True
        '
        'ckIncludeInServiceCharge
        '
        Me.ckIncludeInServiceCharge.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckIncludeInServiceCharge.Location = New System.Drawing.Point(6, 22)
        Me.ckIncludeInServiceCharge.Name = "ckIncludeInServiceCharge"
        Me.ckIncludeInServiceCharge.Size = New System.Drawing.Size(487, 20)
        Me.ckIncludeInServiceCharge.TabIndex = 0
        Me.ckIncludeInServiceCharge.Text = "Include this item in service charge calculations"
        Me.ckIncludeInServiceCharge.UseVisualStyleBackColor = True
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 378)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(499, 15)
        Me.lblErrorMessage.TabIndex = 2
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'grpCustomerAndCoverCountOptions
        '
        Me.grpCustomerAndCoverCountOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpCustomerAndCoverCountOptions.Controls.Add(Me.Label1)
        Me.grpCustomerAndCoverCountOptions.Controls.Add(Me.lblSetCoverDescription)
        Me.grpCustomerAndCoverCountOptions.Controls.Add(Me.lblCoverCount)
        Me.grpCustomerAndCoverCountOptions.Controls.Add(Me.lblCustomerCount)
        Me.grpCustomerAndCoverCountOptions.Controls.Add(Me.txtNumberCustomers)
        Me.grpCustomerAndCoverCountOptions.Controls.Add(Me.txtCovers)
        Me.grpCustomerAndCoverCountOptions.Controls.Add(Me.lblHowManyCoversDoesThisItemAddToCoverCount)
        Me.grpCustomerAndCoverCountOptions.Controls.Add(Me.lblHowManyCustomersDoesThisItemAddToCustomerCount)
        Me.grpCustomerAndCoverCountOptions.Controls.Add(Me.ckCoversFromItemPrice)
        Me.grpCustomerAndCoverCountOptions.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpCustomerAndCoverCountOptions.Location = New System.Drawing.Point(0, 95)
        Me.grpCustomerAndCoverCountOptions.Name = "grpCustomerAndCoverCountOptions"
        Me.grpCustomerAndCoverCountOptions.Size = New System.Drawing.Size(499, 248)
        Me.grpCustomerAndCoverCountOptions.TabIndex = 1
        Me.grpCustomerAndCoverCountOptions.TabStop = False
        Me.grpCustomerAndCoverCountOptions.Text = "Customer and cover count options"
        '
        'lblSetCoverDescription
        '
        Me.lblSetCoverDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSetCoverDescription.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetCoverDescription.Location = New System.Drawing.Point(6, 44)
        Me.lblSetCoverDescription.Name = "lblSetCoverDescription"
        Me.lblSetCoverDescription.Size = New System.Drawing.Size(487, 33)
        Me.lblSetCoverDescription.TabIndex = 1
        Me.lblSetCoverDescription.Text = "You will need to add the amount in POSitouch> Menu Screens> Prep Printouts> Prep " & _
    "Sequence Names.  Consult your POSitouch documentation for more information."
        '
        'lblCoverCount
        '
        Me.lblCoverCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCoverCount.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCoverCount.Location = New System.Drawing.Point(3, 153)
        Me.lblCoverCount.Name = "lblCoverCount"
        Me.lblCoverCount.Size = New System.Drawing.Size(490, 15)
        Me.lblCoverCount.TabIndex = 5
        Me.lblCoverCount.Text = "Cover Count"
        Me.lblCoverCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCustomerCount
        '
        Me.lblCustomerCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCustomerCount.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomerCount.Location = New System.Drawing.Point(3, 84)
        Me.lblCustomerCount.Name = "lblCustomerCount"
        Me.lblCustomerCount.Size = New System.Drawing.Size(490, 15)
        Me.lblCustomerCount.TabIndex = 2
        Me.lblCustomerCount.Text = "Customer Count"
        Me.lblCustomerCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNumberCustomers
        '
        Me.txtNumberCustomers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtNumberCustomers.Border.Class = "TextBoxBorder"
        Me.txtNumberCustomers.Location = New System.Drawing.Point(6, 102)
        Me.txtNumberCustomers.MaxLength = 1
        Me.txtNumberCustomers.Name = "txtNumberCustomers"
        Me.txtNumberCustomers.Size = New System.Drawing.Size(487, 23)
        Me.txtNumberCustomers.TabIndex = 3
        '
        'txtCovers
        '
        Me.txtCovers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtCovers.Border.Class = "TextBoxBorder"
        Me.txtCovers.Location = New System.Drawing.Point(6, 171)
        Me.txtCovers.MaxLength = 5
        Me.txtCovers.Name = "txtCovers"
        Me.txtCovers.Size = New System.Drawing.Size(487, 23)
        Me.txtCovers.TabIndex = 6
        '
        'lblHowManyCoversDoesThisItemAddToCoverCount
        '
        Me.lblHowManyCoversDoesThisItemAddToCoverCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHowManyCoversDoesThisItemAddToCoverCount.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHowManyCoversDoesThisItemAddToCoverCount.Location = New System.Drawing.Point(6, 197)
        Me.lblHowManyCoversDoesThisItemAddToCoverCount.Name = "lblHowManyCoversDoesThisItemAddToCoverCount"
        Me.lblHowManyCoversDoesThisItemAddToCoverCount.Size = New System.Drawing.Size(487, 15)
        Me.lblHowManyCoversDoesThisItemAddToCoverCount.TabIndex = 7
        Me.lblHowManyCoversDoesThisItemAddToCoverCount.Text = "Enter the amount of covers this item will add to the cover count (-10.0 through 1" & _
    "0.0)"
        Me.lblHowManyCoversDoesThisItemAddToCoverCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHowManyCustomersDoesThisItemAddToCustomerCount
        '
        Me.lblHowManyCustomersDoesThisItemAddToCustomerCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHowManyCustomersDoesThisItemAddToCustomerCount.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHowManyCustomersDoesThisItemAddToCustomerCount.Location = New System.Drawing.Point(6, 128)
        Me.lblHowManyCustomersDoesThisItemAddToCustomerCount.Name = "lblHowManyCustomersDoesThisItemAddToCustomerCount"
        Me.lblHowManyCustomersDoesThisItemAddToCustomerCount.Size = New System.Drawing.Size(487, 15)
        Me.lblHowManyCustomersDoesThisItemAddToCustomerCount.TabIndex = 4
        Me.lblHowManyCustomersDoesThisItemAddToCustomerCount.Text = "Enter the amount of customers this item will add to the customer count (0-7)"
        Me.lblHowManyCustomersDoesThisItemAddToCustomerCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ckCoversFromItemPrice
        '
        Me.ckCoversFromItemPrice.AutoSize = True
        Me.ckCoversFromItemPrice.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckCoversFromItemPrice.Location = New System.Drawing.Point(6, 21)
        Me.ckCoversFromItemPrice.Name = "ckCoversFromItemPrice"
        Me.ckCoversFromItemPrice.Size = New System.Drawing.Size(413, 19)
        Me.ckCoversFromItemPrice.TabIndex = 0
        Me.ckCoversFromItemPrice.Text = "Set cover count from item price (used for open dollar and weighed items)"
        Me.ckCoversFromItemPrice.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 214)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(478, 30)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Button Cover Counts can also be Button Quantity depending on how the field 'Set C" & _
    "overs" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "from' is set in Menu Screens > Prep Printouts > Prep Sequence Names"
        '
        'ButtonSelectAdvancedModifierOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.grpCustomerAndCoverCountOptions)
        Me.Controls.Add(Me.grpGratuity)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonSelectAdvancedModifierOptions"
        Me.Size = New System.Drawing.Size(505, 430)
        Me.grpGratuity.ResumeLayout(False)
        Me.grpCustomerAndCoverCountOptions.ResumeLayout(False)
        Me.grpCustomerAndCoverCountOptions.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGratuity As System.Windows.Forms.GroupBox
    Friend WithEvents ckIncludeInGratuityCalculations As System.Windows.Forms.CheckBox
    Friend WithEvents ckIncludeInServiceCharge As System.Windows.Forms.CheckBox
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents grpCustomerAndCoverCountOptions As System.Windows.Forms.GroupBox
    Friend WithEvents lblSetCoverDescription As System.Windows.Forms.Label
    Friend WithEvents lblCoverCount As System.Windows.Forms.Label
    Friend WithEvents lblCustomerCount As System.Windows.Forms.Label
    Friend WithEvents txtNumberCustomers As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtCovers As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblHowManyCoversDoesThisItemAddToCoverCount As System.Windows.Forms.Label
    Friend WithEvents lblHowManyCustomersDoesThisItemAddToCustomerCount As System.Windows.Forms.Label
    Friend WithEvents ckCoversFromItemPrice As System.Windows.Forms.CheckBox
    Friend WithEvents ckIncludeInServiceCharge2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
