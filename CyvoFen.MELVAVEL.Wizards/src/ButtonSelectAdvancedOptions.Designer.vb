<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButtonSelectAdvancedOptions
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
        Me.grpGratuityAndServiceChargeOptions = New System.Windows.Forms.GroupBox()
        Me.ckExcludeFromServiceCharge2 = New System.Windows.Forms.CheckBox()
        Me.ckExcludeFromGratuity = New System.Windows.Forms.CheckBox()
        Me.ckExcludeFromServiceCharge = New System.Windows.Forms.CheckBox()
        Me.grpCustomerAndCoverCountOptions = New System.Windows.Forms.GroupBox()
        Me.lblSetCoverDescription = New System.Windows.Forms.Label()
        Me.lblCoverCount = New System.Windows.Forms.Label()
        Me.lblCustomerCount = New System.Windows.Forms.Label()
        Me.txtNumberCustomers = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtCovers = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.lblHowManyCoversDoesThisItemAddToCoverCount = New System.Windows.Forms.Label()
        Me.lblHowManyCustomersDoesThisItemAddToCustomerCount = New System.Windows.Forms.Label()
        Me.ckCoversFromItemPrice = New System.Windows.Forms.CheckBox()
        Me.lnkWhatDoTheseSettingsDo = New System.Windows.Forms.LinkLabel()
        Me.lblErrorMessage = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpGratuityAndServiceChargeOptions.SuspendLayout()
        Me.grpCustomerAndCoverCountOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGratuityAndServiceChargeOptions
        '
        Me.grpGratuityAndServiceChargeOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGratuityAndServiceChargeOptions.Controls.Add(Me.ckExcludeFromServiceCharge2)
        Me.grpGratuityAndServiceChargeOptions.Controls.Add(Me.ckExcludeFromGratuity)
        Me.grpGratuityAndServiceChargeOptions.Controls.Add(Me.ckExcludeFromServiceCharge)
        Me.grpGratuityAndServiceChargeOptions.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grpGratuityAndServiceChargeOptions.Location = New System.Drawing.Point(0, 0)
        Me.grpGratuityAndServiceChargeOptions.Name = "grpGratuityAndServiceChargeOptions"
        Me.grpGratuityAndServiceChargeOptions.Size = New System.Drawing.Size(499, 91)
        Me.grpGratuityAndServiceChargeOptions.TabIndex = 0
        Me.grpGratuityAndServiceChargeOptions.TabStop = False
        Me.grpGratuityAndServiceChargeOptions.Text = "Gratuity and service charge options"
        '
        'ckExcludeFromServiceCharge2
        '
        Me.ckExcludeFromServiceCharge2.AutoSize = True
        Me.ckExcludeFromServiceCharge2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckExcludeFromServiceCharge2.Location = New System.Drawing.Point(6, 45)
        Me.ckExcludeFromServiceCharge2.Name = "ckExcludeFromServiceCharge2"
        Me.ckExcludeFromServiceCharge2.Size = New System.Drawing.Size(280, 19)
        Me.ckExcludeFromServiceCharge2.TabIndex = 2
        Me.ckExcludeFromServiceCharge2.Text = "Include this item in service charge 2 calculations"
        Me.ckExcludeFromServiceCharge2.UseVisualStyleBackColor = True
        '
        'ckExcludeFromGratuity
        '
        Me.ckExcludeFromGratuity.AutoSize = True
        Me.ckExcludeFromGratuity.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckExcludeFromGratuity.Location = New System.Drawing.Point(6, 68)
        Me.ckExcludeFromGratuity.Name = "ckExcludeFromGratuity"
        Me.ckExcludeFromGratuity.Size = New System.Drawing.Size(237, 19)
        Me.ckExcludeFromGratuity.TabIndex = 1
        Me.ckExcludeFromGratuity.Text = "Include this item in gratuity calculations"
        Me.ckExcludeFromGratuity.UseVisualStyleBackColor = True
        '
        'ckExcludeFromServiceCharge
        '
        Me.ckExcludeFromServiceCharge.AutoSize = True
        Me.ckExcludeFromServiceCharge.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckExcludeFromServiceCharge.Location = New System.Drawing.Point(6, 22)
        Me.ckExcludeFromServiceCharge.Name = "ckExcludeFromServiceCharge"
        Me.ckExcludeFromServiceCharge.Size = New System.Drawing.Size(271, 19)
        Me.ckExcludeFromServiceCharge.TabIndex = 0
        Me.ckExcludeFromServiceCharge.Text = "Include this item in service charge calculations"
        Me.ckExcludeFromServiceCharge.UseVisualStyleBackColor = True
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
        Me.grpCustomerAndCoverCountOptions.Location = New System.Drawing.Point(0, 94)
        Me.grpCustomerAndCoverCountOptions.Name = "grpCustomerAndCoverCountOptions"
        Me.grpCustomerAndCoverCountOptions.Size = New System.Drawing.Size(502, 245)
        Me.grpCustomerAndCoverCountOptions.TabIndex = 1
        Me.grpCustomerAndCoverCountOptions.TabStop = False
        Me.grpCustomerAndCoverCountOptions.Text = "Customer and cover count options"
        '
        'lblSetCoverDescription
        '
        Me.lblSetCoverDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSetCoverDescription.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetCoverDescription.Location = New System.Drawing.Point(6, 45)
        Me.lblSetCoverDescription.Name = "lblSetCoverDescription"
        Me.lblSetCoverDescription.Size = New System.Drawing.Size(490, 31)
        Me.lblSetCoverDescription.TabIndex = 1
        Me.lblSetCoverDescription.Text = "You will need to add the amount in POSitouch> Menu Screens> Prep Printouts> Prep" & _
            " Sequence Names.  Consult your POSitouch documentation for more information."
        '
        'lblCoverCount
        '
        Me.lblCoverCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCoverCount.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCoverCount.Location = New System.Drawing.Point(3, 153)
        Me.lblCoverCount.Name = "lblCoverCount"
        Me.lblCoverCount.Size = New System.Drawing.Size(493, 15)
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
        Me.lblCustomerCount.Size = New System.Drawing.Size(493, 15)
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
        Me.txtNumberCustomers.Size = New System.Drawing.Size(490, 23)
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
        Me.txtCovers.MaxLength = 0
        Me.txtCovers.Name = "txtCovers"
        Me.txtCovers.Size = New System.Drawing.Size(490, 23)
        Me.txtCovers.TabIndex = 6
        '
        'lblHowManyCoversDoesThisItemAddToCoverCount
        '
        Me.lblHowManyCoversDoesThisItemAddToCoverCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHowManyCoversDoesThisItemAddToCoverCount.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHowManyCoversDoesThisItemAddToCoverCount.Location = New System.Drawing.Point(6, 197)
        Me.lblHowManyCoversDoesThisItemAddToCoverCount.Name = "lblHowManyCoversDoesThisItemAddToCoverCount"
        Me.lblHowManyCoversDoesThisItemAddToCoverCount.Size = New System.Drawing.Size(490, 15)
        Me.lblHowManyCoversDoesThisItemAddToCoverCount.TabIndex = 7
        Me.lblHowManyCoversDoesThisItemAddToCoverCount.Text = "Enter the amount of covers this item will add to the cover count (-10.0 through 10" & _
            ".0)"
        Me.lblHowManyCoversDoesThisItemAddToCoverCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHowManyCustomersDoesThisItemAddToCustomerCount
        '
        Me.lblHowManyCustomersDoesThisItemAddToCustomerCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHowManyCustomersDoesThisItemAddToCustomerCount.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHowManyCustomersDoesThisItemAddToCustomerCount.Location = New System.Drawing.Point(6, 130)
        Me.lblHowManyCustomersDoesThisItemAddToCustomerCount.Name = "lblHowManyCustomersDoesThisItemAddToCustomerCount"
        Me.lblHowManyCustomersDoesThisItemAddToCustomerCount.Size = New System.Drawing.Size(490, 15)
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
        'lnkWhatDoTheseSettingsDo
        '
        Me.lnkWhatDoTheseSettingsDo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lnkWhatDoTheseSettingsDo.Location = New System.Drawing.Point(0, 383)
        Me.lnkWhatDoTheseSettingsDo.Name = "lnkWhatDoTheseSettingsDo"
        Me.lnkWhatDoTheseSettingsDo.Size = New System.Drawing.Size(505, 15)
        Me.lnkWhatDoTheseSettingsDo.TabIndex = 2
        Me.lnkWhatDoTheseSettingsDo.TabStop = True
        Me.lnkWhatDoTheseSettingsDo.Text = "More Information"
        Me.lnkWhatDoTheseSettingsDo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblErrorMessage
        '
        Me.lblErrorMessage.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorMessage.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMessage.Location = New System.Drawing.Point(3, 356)
        Me.lblErrorMessage.Name = "lblErrorMessage"
        Me.lblErrorMessage.Size = New System.Drawing.Size(487, 15)
        Me.lblErrorMessage.TabIndex = 6
        Me.lblErrorMessage.Text = "[Error Message]"
        Me.lblErrorMessage.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 213)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(478, 30)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Button Cover Counts can also be Button Quantity depending on how the field 'Set C" & _
            "overs" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "from' is set in Menu Screens > Prep Printouts > Prep Sequen" & _
            "ce Names"
        '
        'ButtonSelectAdvancedOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblErrorMessage)
        Me.Controls.Add(Me.lnkWhatDoTheseSettingsDo)
        Me.Controls.Add(Me.grpCustomerAndCoverCountOptions)
        Me.Controls.Add(Me.grpGratuityAndServiceChargeOptions)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ButtonSelectAdvancedOptions"
        Me.Size = New System.Drawing.Size(505, 398)
        Me.grpGratuityAndServiceChargeOptions.ResumeLayout(False)
        Me.grpGratuityAndServiceChargeOptions.PerformLayout()
        Me.grpCustomerAndCoverCountOptions.ResumeLayout(False)
        Me.grpCustomerAndCoverCountOptions.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGratuityAndServiceChargeOptions As System.Windows.Forms.GroupBox
    Friend WithEvents ckExcludeFromGratuity As System.Windows.Forms.CheckBox
    Friend WithEvents ckExcludeFromServiceCharge As System.Windows.Forms.CheckBox
    Friend WithEvents grpCustomerAndCoverCountOptions As System.Windows.Forms.GroupBox
    Friend WithEvents ckCoversFromItemPrice As System.Windows.Forms.CheckBox
    Friend WithEvents lblHowManyCustomersDoesThisItemAddToCustomerCount As System.Windows.Forms.Label
    Friend WithEvents lblHowManyCoversDoesThisItemAddToCoverCount As System.Windows.Forms.Label
    Friend WithEvents txtNumberCustomers As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtCovers As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lnkWhatDoTheseSettingsDo As System.Windows.Forms.LinkLabel
    Friend WithEvents lblCoverCount As System.Windows.Forms.Label
    Friend WithEvents lblCustomerCount As System.Windows.Forms.Label
    Friend WithEvents lblSetCoverDescription As System.Windows.Forms.Label
    Friend WithEvents lblErrorMessage As System.Windows.Forms.Label
    Friend WithEvents ckExcludeFromServiceCharge2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
