Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Namespace Designers
Partial Class ScreenDesigner
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScreenDesigner))
        '
        '
        '
        Me.rbCouponAccess.Size = New System.Drawing.Size(111, 98)
        Me.rbCouponAccess.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbCouponAccess.TabIndex = 2
        Me.rbCouponAccess.Text = "Access"
        '
        '
        '
        Me.itcCouponAccess.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.itcCouponAccess.MinimumSize = New System.Drawing.Size(0, 0)
        Me.itcCouponAccess.Name = "itcCouponAccess"
        Me.itcCouponAccess.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnManagerAccess, Me.btnRegularUsersAccess})
        '
        'btnManagerAccess
        '
        Me.btnManagerAccess.Name = "btnManagerAccess"
        Me.btnManagerAccess.Text = "Managers only"
        '
        'btnRegularUsersAccess
        '
        Me.btnRegularUsersAccess.Name = "btnRegularUsersAccess"
        Me.btnRegularUsersAccess.Text = "Regular POS users"
        '
        '
        '
        Me.rbCouponAllowance.AutoOverflowEnabled = True
        Me.rbCouponAllowance.Dock = System.Windows.Forms.DockStyle.Left
        Me.rbCouponAllowance.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.itcCouponAllowance})
        Me.rbCouponAllowance.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbCouponAllowance.Location = New System.Drawing.Point(121, 0)
        Me.rbCouponAllowance.Name = "rbCouponAllowance"
        Me.rbCouponAllowance.Size = New System.Drawing.Size(158, 98)
        Me.rbCouponAllowance.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbCouponAllowance.TabIndex = 1
        Me.rbCouponAllowance.Text = "Allowance"
        '
        '
        '
        Me.itcCouponAllowance.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.itcCouponAllowance.MinimumSize = New System.Drawing.Size(0, 0)
        Me.itcCouponAllowance.Name = "itcCouponAllowance"
        Me.itcCouponAllowance.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnMultipleUse, Me.btnSingleUse})
        '
        'btnMultipleUse
        '
        Me.btnMultipleUse.Name = "btnMultipleUse"
        Me.btnMultipleUse.Text = "More than once on a check"
        '
        'btnSingleUse
        '
        Me.btnSingleUse.Name = "btnSingleUse"
        Me.btnSingleUse.Text = "only once on a check"
        '
        '
        '
        Me.rbCouponDiscountOption.AutoOverflowEnabled = True
        Me.rbCouponDiscountOption.Dock = System.Windows.Forms.DockStyle.Left
        Me.rbCouponDiscountOption.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.itcCouponDiscountOption})
        Me.rbCouponDiscountOption.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbCouponDiscountOption.Location = New System.Drawing.Point(3, 0)
        Me.rbCouponDiscountOption.Name = "rbCouponDiscountOption"
        Me.rbCouponDiscountOption.Size = New System.Drawing.Size(118, 98)
        Me.rbCouponDiscountOption.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbCouponDiscountOption.TabIndex = 0
        Me.rbCouponDiscountOption.Text = "Discount Option"
        '
        '
        '
        Me.itcCouponDiscountOption.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.itcCouponDiscountOption.MinimumSize = New System.Drawing.Size(0, 0)
        Me.itcCouponDiscountOption.Name = "itcCouponDiscountOption"
        Me.itcCouponDiscountOption.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnLowestPriced, Me.btnHighestPrice})
        '
        'btnLowestPriced
        '
        Me.btnLowestPriced.Name = "btnLowestPriced"
        Me.btnLowestPriced.Text = "Lowest priced item"
        '
        'btnHighestPrice
        '
        Me.btnHighestPrice.Name = "btnHighestPrice"
        Me.btnHighestPrice.Text = "Highest priced item"
        '
        'pnlAdvancedPropertiesTab
        '
        '
        '
        '
        Me.pnlAdvancedPropertiesTab.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.pnlAdvancedPropertiesTab.Controls.Add(Me.rbTaxOptions)
        Me.pnlAdvancedPropertiesTab.Controls.Add(Me.rbMiscOptions)
        Me.pnlAdvancedPropertiesTab.Controls.Add(Me.rbCustomerCoverCounts)
        Me.pnlAdvancedPropertiesTab.Controls.Add(Me.rbGratuity)
        Me.pnlAdvancedPropertiesTab.Controls.Add(Me.rbPrintOptions)
        Me.pnlAdvancedPropertiesTab.Controls.Add(Me.rbPrepCategorySequence)
        Me.pnlAdvancedPropertiesTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAdvancedPropertiesTab.Location = New System.Drawing.Point(0, 53)
        Me.pnlAdvancedPropertiesTab.Name = "pnlAdvancedPropertiesTab"
        Me.pnlAdvancedPropertiesTab.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.pnlAdvancedPropertiesTab.Size = New System.Drawing.Size(1094, 101)
        Me.pnlAdvancedPropertiesTab.TabIndex = 2
        Me.pnlAdvancedPropertiesTab.Visible = False
        '
        '
        '
        Me.rbTaxOptions.AutoOverflowEnabled = True
        Me.rbTaxOptions.Dock = System.Windows.Forms.DockStyle.Left
        Me.rbTaxOptions.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.itcTaxOptions})
        Me.rbTaxOptions.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbTaxOptions.Location = New System.Drawing.Point(982, 0)
        Me.rbTaxOptions.Name = "rbTaxOptions"
        Me.rbTaxOptions.Size = New System.Drawing.Size(100, 98)
        Me.rbTaxOptions.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbTaxOptions.TabIndex = 3
        Me.rbTaxOptions.Text = "Tax Options"
        '
        '
        '
        Me.itcTaxOptions.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.itcTaxOptions.MinimumSize = New System.Drawing.Size(100, 0)
        Me.itcTaxOptions.Name = "itcTaxOptions"
        Me.itcTaxOptions.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cmdTaxed, Me.cmdTaxIncluded, Me.cmdNotTaxed})
        '
        'cmdTaxed
        '
        Me.cmdTaxed.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.cmdTaxed.Name = "cmdTaxed"
        Me.sdToolTip.SetSuperTooltip(Me.cmdTaxed, New DevComponents.DotNetBar.SuperTooltipInfo("Show Quantity Buttons", "", "Displays Quantity buttons on the screen from the POS.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2003, True, False, New System.Drawing.Size(0, 0)))
        Me.cmdTaxed.Text = "Taxed"
        '
        'cmdTaxIncluded
        '
        Me.cmdTaxIncluded.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.cmdTaxIncluded.Name = "cmdTaxIncluded"
        Me.sdToolTip.SetSuperTooltip(Me.cmdTaxIncluded, New DevComponents.DotNetBar.SuperTooltipInfo("Four Column Layout", "", "Sets the screen to a 4x11 layout.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2003, True, False, New System.Drawing.Size(0, 0)))
        Me.cmdTaxIncluded.Text = "Tax Included"
        '
        'cmdNotTaxed
        '
        Me.cmdNotTaxed.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.cmdNotTaxed.Name = "cmdNotTaxed"
        Me.sdToolTip.SetSuperTooltip(Me.cmdNotTaxed, New DevComponents.DotNetBar.SuperTooltipInfo("Five Column Layout", "", "Sets the screen to a 5x11 layout.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2003, True, False, New System.Drawing.Size(0, 0)))
        Me.cmdNotTaxed.Text = "Not Taxed"
        '
        '
        '
        Me.rbMiscOptions.AutoOverflowEnabled = True
        Me.rbMiscOptions.Dock = System.Windows.Forms.DockStyle.Left
        Me.rbMiscOptions.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.itcMiscOptions1, Me.itcMiscOptions2})
        Me.rbMiscOptions.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbMiscOptions.Location = New System.Drawing.Point(748, 0)
        Me.rbMiscOptions.Name = "rbMiscOptions"
        Me.rbMiscOptions.Size = New System.Drawing.Size(234, 98)
        Me.rbMiscOptions.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbMiscOptions.TabIndex = 3
        Me.rbMiscOptions.Text = "Miscellaneous Options"
        '
        '
        '
        Me.itcMiscOptions1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.itcMiscOptions1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.itcMiscOptions1.Name = "itcMiscOptions1"
        Me.itcMiscOptions1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkSeatNumber, Me.chkCoupons, Me.chkTitleOnly})
        '
        'chkSeatNumber
        '
        Me.chkSeatNumber.Name = "chkSeatNumber"
        Me.chkSeatNumber.Text = "Require seat number"
        '
        'chkCoupons
        '
        Me.chkCoupons.Name = "chkCoupons"
        Me.chkCoupons.Text = "Qualifies for coupons"
        '
        'chkTitleOnly
        '
        Me.chkTitleOnly.Name = "chkTitleOnly"
        Me.chkTitleOnly.Text = "Title only"
        '
        'itcMiscOptions2
        '
        Me.itcMiscOptions2.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.itcMiscOptions2.MinimumSize = New System.Drawing.Size(0, 0)
        Me.itcMiscOptions2.Name = "itcMiscOptions2"
        Me.itcMiscOptions2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkManagers, Me.chkApplyTaxes})
        '
        'chkManagers
        '
        Me.chkManagers.Name = "chkManagers"
        Me.chkManagers.Text = "Manager item"
        '
        'chkApplyTaxes
        '
        Me.chkApplyTaxes.Name = "chkApplyTaxes"
        Me.chkApplyTaxes.Text = "Special taxes"
        '
        '
        '
        Me.rbCustomerCoverCounts.AutoOverflowEnabled = True
        Me.rbCustomerCoverCounts.Dock = System.Windows.Forms.DockStyle.Left
        Me.rbCustomerCoverCounts.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.itcCustomerCover})
        Me.rbCustomerCoverCounts.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbCustomerCoverCounts.Location = New System.Drawing.Point(545, 0)
        Me.rbCustomerCoverCounts.Name = "rbCustomerCoverCounts"
        Me.rbCustomerCoverCounts.Size = New System.Drawing.Size(203, 98)
        Me.rbCustomerCoverCounts.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbCustomerCoverCounts.TabIndex = 1
        Me.rbCustomerCoverCounts.Text = "Customer and Cover Count"
        '
        '
        '
        Me.itcCustomerCover.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.itcCustomerCover.MinimumSize = New System.Drawing.Size(0, 0)
        Me.itcCustomerCover.Name = "itcCustomerCover"
        Me.itcCustomerCover.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkSetCoverCount, Me.itcCustomerCount, Me.itcCoverCount})
        '
        'chkSetCoverCount
        '
        Me.chkSetCoverCount.Name = "chkSetCoverCount"
        Me.chkSetCoverCount.Text = "Set cover count from item price"
        '
        'itcCustomerCount
        '
        Me.itcCustomerCount.MinimumSize = New System.Drawing.Size(0, 0)
        Me.itcCustomerCount.Name = "itcCustomerCount"
        Me.itcCustomerCount.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lblCustomerCount, Me.txtCustomerCount})
        '
        'lblCustomerCount
        '
        Me.lblCustomerCount.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.lblCustomerCount.Name = "lblCustomerCount"
        Me.lblCustomerCount.PaddingLeft = 4
        Me.lblCustomerCount.Text = "Customer Count"
        Me.lblCustomerCount.Width = 95
        '
        'txtCustomerCount
        '
        Me.txtCustomerCount.AlwaysShowCaption = False
        '
        'txtCustomerCount.CaptionStyle
        '
        Me.txtCustomerCount.ControlText = ""
        Me.txtCustomerCount.MaxLength = 10
        Me.txtCustomerCount.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.txtCustomerCount.Name = "txtCustomerCount"
        Me.txtCustomerCount.RecentlyUsed = False
        Me.txtCustomerCount.SelectedText = ""
        Me.txtCustomerCount.SelectionLength = 0
        Me.txtCustomerCount.SelectionStart = 0
        Me.txtCustomerCount.TextBoxWidth = 80
        '
        'itcCoverCount
        '
        Me.itcCoverCount.MinimumSize = New System.Drawing.Size(0, 0)
        Me.itcCoverCount.Name = "itcCoverCount"
        Me.itcCoverCount.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lblCoverCount, Me.txtCoverCount})
        '
        'lblCoverCount
        '
        Me.lblCoverCount.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.lblCoverCount.Name = "lblCoverCount"
        Me.lblCoverCount.PaddingLeft = 4
        Me.lblCoverCount.Text = "Cover Count"
        Me.lblCoverCount.Width = 95
        '
        'txtCoverCount
        '
        Me.txtCoverCount.AlwaysShowCaption = False
        '
        'txtCoverCount.CaptionStyle
        '
        Me.txtCoverCount.ControlText = ""
        Me.txtCoverCount.MaxLength = 10
        Me.txtCoverCount.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.txtCoverCount.Name = "txtCoverCount"
        Me.txtCoverCount.RecentlyUsed = False
        Me.txtCoverCount.SelectedText = ""
        Me.txtCoverCount.SelectionLength = 0
        Me.txtCoverCount.SelectionStart = 0
        Me.txtCoverCount.TextBoxWidth = 80
        '
        '
        '
        Me.rbGratuity.AutoOverflowEnabled = True
        Me.rbGratuity.Dock = System.Windows.Forms.DockStyle.Left
        Me.rbGratuity.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.itcGratuityAndService})
        Me.rbGratuity.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbGratuity.Location = New System.Drawing.Point(387, 0)
        Me.rbGratuity.Name = "rbGratuity"
        Me.rbGratuity.Size = New System.Drawing.Size(158, 98)
        Me.rbGratuity.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbGratuity.TabIndex = 0
        Me.rbGratuity.Text = "Gratuity and Service charge"
        '
        '
        '
        Me.itcGratuityAndService.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.itcGratuityAndService.MinimumSize = New System.Drawing.Size(0, 0)
        Me.itcGratuityAndService.Name = "itcGratuityAndService"
        Me.itcGratuityAndService.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkIncludeInServiceCalculations, Me.chkIncludeInService2Calculations, Me.chkIncludeGratuityCalculations})
        '
        'chkIncludeInServiceCalculations
        '
        Me.chkIncludeInServiceCalculations.Name = "chkIncludeInServiceCalculations"
        Me.chkIncludeInServiceCalculations.Text = "Include in service charge"
        '
        'chkIncludeInService2Calculations
        '
        Me.chkIncludeInService2Calculations.Name = "chkIncludeInService2Calculations"
        Me.chkIncludeInService2Calculations.Text = "Include in service charge 2"
        '
        'chkIncludeGratuityCalculations
        '
        Me.chkIncludeGratuityCalculations.Name = "chkIncludeGratuityCalculations"
        Me.chkIncludeGratuityCalculations.Text = "Include in gratuity"
        '
        '
        '
        Me.rbPrintOptions.AutoOverflowEnabled = True
        Me.rbPrintOptions.Dock = System.Windows.Forms.DockStyle.Left
        Me.rbPrintOptions.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.itcPrintOptions})
        Me.rbPrintOptions.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbPrintOptions.Location = New System.Drawing.Point(236, 0)
        Me.rbPrintOptions.Name = "rbPrintOptions"
        Me.rbPrintOptions.Size = New System.Drawing.Size(151, 98)
        Me.rbPrintOptions.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbPrintOptions.TabIndex = 3
        Me.rbPrintOptions.Text = "Print Options"
        '
        '
        '
        Me.itcPrintOptions.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.itcPrintOptions.MinimumSize = New System.Drawing.Size(0, 0)
        Me.itcPrintOptions.Name = "itcPrintOptions"
        Me.itcPrintOptions.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.chkPrintZeroDollar, Me.chkPrintScaleLabel})
        '
        'chkPrintZeroDollar
        '
        Me.chkPrintZeroDollar.Name = "chkPrintZeroDollar"
        Me.chkPrintZeroDollar.Text = "Print zero dollar items"
        '
        'chkPrintScaleLabel
        '
        Me.chkPrintScaleLabel.Name = "chkPrintScaleLabel"
        Me.chkPrintScaleLabel.Text = "Print scale label"
        '
        '
        '
        Me.rbPrepCategorySequence.AutoOverflowEnabled = True
        Me.rbPrepCategorySequence.Dock = System.Windows.Forms.DockStyle.Left
        Me.rbPrepCategorySequence.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.itcPrepSequence})
        Me.rbPrepCategorySequence.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbPrepCategorySequence.Location = New System.Drawing.Point(3, 0)
        Me.rbPrepCategorySequence.Name = "rbPrepCategorySequence"
        Me.rbPrepCategorySequence.Size = New System.Drawing.Size(233, 98)
        Me.rbPrepCategorySequence.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbPrepCategorySequence.TabIndex = 1
        Me.rbPrepCategorySequence.Text = "Prep Category and Sequence"
        '
        '
        '
        Me.itcPrepSequence.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.itcPrepSequence.MinimumSize = New System.Drawing.Size(0, 0)
        Me.itcPrepSequence.Name = "itcPrepSequence"
        Me.itcPrepSequence.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.itcPreps, Me.itcPrepCategory})
        '
        'itcPreps
        '
        Me.itcPreps.MinimumSize = New System.Drawing.Size(0, 0)
        Me.itcPreps.Name = "itcPreps"
        Me.itcPreps.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lblPrepSequence, Me.cmbPrepSequence})
        '
        'lblPrepSequence
        '
        Me.lblPrepSequence.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.lblPrepSequence.Name = "lblPrepSequence"
        Me.lblPrepSequence.Text = "Prep Sequence"
        Me.lblPrepSequence.Width = 80
        '
        'cmbPrepSequence
        '
        Me.cmbPrepSequence.ComboWidth = 140
        Me.cmbPrepSequence.ItemHeight = 16
        Me.cmbPrepSequence.Name = "cmbPrepSequence"
        Me.sdToolTip.SetSuperTooltip(Me.cmbPrepSequence, New DevComponents.DotNetBar.SuperTooltipInfo("Prep Sequence", "", "Select the Prep Sequence this button uses.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2003))
        '
        'itcPrepCategory
        '
        Me.itcPrepCategory.MinimumSize = New System.Drawing.Size(0, 0)
        Me.itcPrepCategory.Name = "itcPrepCategory"
        Me.itcPrepCategory.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lblPrepCategory, Me.cmbPrepCategory})
        '
        'lblPrepCategory
        '
        Me.lblPrepCategory.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.lblPrepCategory.Name = "lblPrepCategory"
        Me.lblPrepCategory.Text = "Prep Category"
        Me.lblPrepCategory.Width = 80
        '
        'cmbPrepCategory
        '
        Me.cmbPrepCategory.ClickAutoRepeat = True
        Me.cmbPrepCategory.ComboWidth = 140
        Me.cmbPrepCategory.ItemHeight = 16
        Me.cmbPrepCategory.Name = "cmbPrepCategory"
        Me.sdToolTip.SetSuperTooltip(Me.cmbPrepCategory, New DevComponents.DotNetBar.SuperTooltipInfo("Prep Category", "", "Select the Prep Category this button uses.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2003))
        '
        'rtiButtonProperties
        '
        Me.rtiButtonProperties.Checked = True
        Me.rtiButtonProperties.Name = "rtiButtonProperties"
        Me.rtiButtonProperties.Panel = Me.pnlButtonPropertiesTab
        Me.rtiButtonProperties.Text = "Button"
        '
        'rtiButtonPropertiesAdvanced
        '
        Me.rtiButtonPropertiesAdvanced.Name = "rtiButtonPropertiesAdvanced"
        Me.rtiButtonPropertiesAdvanced.Panel = Me.pnlAdvancedPropertiesTab
        Me.rtiButtonPropertiesAdvanced.Text = "Options"
        '
        'rtiCouponProperties
        '
        Me.rtiCouponProperties.Name = "rtiCouponProperties"
        Me.rtiCouponProperties.Panel = Me.pnlCouponTab
        Me.rtiCouponProperties.Text = "Comp Properties"
        '
        'rtiScreen
        '
        Me.rtiScreen.Name = "rtiScreen"
        Me.rtiScreen.Panel = Me.pnlScreenTab
        Me.rtiScreen.Text = "Screen"
        '
        'startButton
        '
        Me.startButton.AutoExpandOnClick = True
        Me.startButton.CanCustomize = False
        Me.startButton.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.startButton.Image = CType(resources.GetObject("startButton.Image"), System.Drawing.Image)
        Me.startButton.ImagePaddingHorizontal = 2
        Me.startButton.ImagePaddingVertical = 2
        Me.startButton.Name = "startButton"
        Me.startButton.ShowSubItems = False
        Me.startButton.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.itcStartMenuMain})
        Me.startButton.Text = "&File"
        '
        'itcStartMenuMain
        '
        Me.itcStartMenuMain.BackgroundStyle.Class = "RibbonFileMenuContainer"
        Me.itcStartMenuMain.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.itcStartMenuMain.MinimumSize = New System.Drawing.Size(0, 0)
        Me.itcStartMenuMain.Name = "itcStartMenuMain"
        Me.itcStartMenuMain.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.itcStartMenuBody, Me.itcStartMenuFooter})
        '
        'itcStartMenuBody
        '
        Me.itcStartMenuBody.BackgroundStyle.Class = "RibbonFileMenuTwoColumnContainer"
        Me.itcStartMenuBody.ItemSpacing = 0
        Me.itcStartMenuBody.MinimumSize = New System.Drawing.Size(0, 0)
        Me.itcStartMenuBody.Name = "itcStartMenuBody"
        Me.itcStartMenuBody.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.itcStartMenuItems, Me.itcStartMenuText})
        '
        'itcStartMenuItems
        '
        Me.itcStartMenuItems.BackgroundStyle.Class = "RibbonFileMenuColumnOneContainer"
        Me.itcStartMenuItems.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.itcStartMenuItems.MinimumSize = New System.Drawing.Size(120, 0)
        Me.itcStartMenuItems.Name = "itcStartMenuItems"
        Me.itcStartMenuItems.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cmdStartMenuOpenOtherScreen, Me.cmdStartMenuSaveCurrentScreen, Me.cmdStartMenuPrint})
        '
        'cmdStartMenuOpenOtherScreen
        '
        Me.cmdStartMenuOpenOtherScreen.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.cmdStartMenuOpenOtherScreen.Name = "cmdStartMenuOpenOtherScreen"
        Me.cmdStartMenuOpenOtherScreen.SubItemsExpandWidth = 24
        Me.sdToolTip.SetSuperTooltip(Me.cmdStartMenuOpenOtherScreen, New DevComponents.DotNetBar.SuperTooltipInfo("Open", "", "Open an existing screen", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2003, True, False, New System.Drawing.Size(0, 0)))
        Me.cmdStartMenuOpenOtherScreen.Text = "&Open..."
        '
        'cmdStartMenuSaveCurrentScreen
        '
        Me.cmdStartMenuSaveCurrentScreen.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.cmdStartMenuSaveCurrentScreen.Name = "cmdStartMenuSaveCurrentScreen"
        Me.cmdStartMenuSaveCurrentScreen.SubItemsExpandWidth = 24
        Me.sdToolTip.SetSuperTooltip(Me.cmdStartMenuSaveCurrentScreen, New DevComponents.DotNetBar.SuperTooltipInfo("Save", "", "Save the current screen", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2003, True, False, New System.Drawing.Size(0, 0)))
        Me.cmdStartMenuSaveCurrentScreen.Text = "&Save..."
        '
        'cmdStartMenuPrint
        '
        Me.cmdStartMenuPrint.BeginGroup = True
        Me.cmdStartMenuPrint.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.cmdStartMenuPrint.Enabled = False
        Me.cmdStartMenuPrint.Name = "cmdStartMenuPrint"
        Me.cmdStartMenuPrint.SubItemsExpandWidth = 24
        Me.cmdStartMenuPrint.Text = "&Print..."
        '
        'itcStartMenuText
        '
        Me.itcStartMenuText.BackgroundStyle.Class = "RibbonFileMenuColumnTwoContainer"
        Me.itcStartMenuText.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.itcStartMenuText.MinimumSize = New System.Drawing.Size(180, 0)
        Me.itcStartMenuText.Name = "itcStartMenuText"
        Me.itcStartMenuText.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lblSelectedStartMenuItemHeader, Me.lblSelectedStartMenuItemInfo})
        '
        'lblSelectedStartMenuItemHeader
        '
        Me.lblSelectedStartMenuItemHeader.AutoCollapseOnClick = False
        Me.lblSelectedStartMenuItemHeader.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.lblSelectedStartMenuItemHeader.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.lblSelectedStartMenuItemHeader.Name = "lblSelectedStartMenuItemHeader"
        Me.lblSelectedStartMenuItemHeader.Text = "<b>Screen Description</b>"
        '
        'lblSelectedStartMenuItemInfo
        '
        Me.lblSelectedStartMenuItemInfo.AutoCollapseOnClick = False
        Me.lblSelectedStartMenuItemInfo.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.lblSelectedStartMenuItemInfo.Name = "lblSelectedStartMenuItemInfo"
        Me.lblSelectedStartMenuItemInfo.Text = "<i>Replace with screen description</i>"
        Me.lblSelectedStartMenuItemInfo.Width = 300
        '
        'itcStartMenuFooter
        '
        Me.itcStartMenuFooter.BackgroundStyle.Class = "RibbonFileMenuBottomContainer"
        Me.itcStartMenuFooter.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Right
        Me.itcStartMenuFooter.MinimumSize = New System.Drawing.Size(0, 0)
        Me.itcStartMenuFooter.Name = "itcStartMenuFooter"
        Me.itcStartMenuFooter.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cmdStartMenuItemLaunchScreenWizard, Me.cmdExitDesigner})
        '
        'cmdStartMenuItemLaunchScreenWizard
        '
        Me.cmdStartMenuItemLaunchScreenWizard.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.cmdStartMenuItemLaunchScreenWizard.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdStartMenuItemLaunchScreenWizard.Name = "cmdStartMenuItemLaunchScreenWizard"
        Me.cmdStartMenuItemLaunchScreenWizard.SubItemsExpandWidth = 24
        Me.sdToolTip.SetSuperTooltip(Me.cmdStartMenuItemLaunchScreenWizard, New DevComponents.DotNetBar.SuperTooltipInfo("Options", "", "Open up the Screen Wizard for this screen.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2003, True, False, New System.Drawing.Size(0, 0)))
        Me.cmdStartMenuItemLaunchScreenWizard.Text = "Opt&ions"
        '
        'cmdExitDesigner
        '
        Me.cmdExitDesigner.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.cmdExitDesigner.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdExitDesigner.Image = CType(resources.GetObject("cmdExitDesigner.Image"), System.Drawing.Image)
        Me.cmdExitDesigner.Name = "cmdExitDesigner"
        Me.cmdExitDesigner.SubItemsExpandWidth = 24
        Me.sdToolTip.SetSuperTooltip(Me.cmdExitDesigner, New DevComponents.DotNetBar.SuperTooltipInfo("Exit", "", "Save and Exit the designer.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2003, True, False, New System.Drawing.Size(0, 0)))
        Me.cmdExitDesigner.Text = "E&xit"
        '
        'cmdSaveScreenLayout
        '
        Me.cmdSaveScreenLayout.Name = "cmdSaveScreenLayout"
        Me.cmdSaveScreenLayout.Text = "Save"
        Me.cmdSaveScreenLayout.Tooltip = "Save"
        '
        'cmdOpenScreenLayout
        '
        Me.cmdOpenScreenLayout.Name = "cmdOpenScreenLayout"
        Me.cmdOpenScreenLayout.Text = "Open"
        Me.cmdOpenScreenLayout.Tooltip = "Open"
        '
        'qtMainCustomizer
        '
        Me.qtMainCustomizer.Name = "qtMainCustomizer"
        Me.qtMainCustomizer.ShowSubItems = False
        Me.qtMainCustomizer.Visible = False
        '
        'barSpacer
        '
        Me.barSpacer.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.barSpacer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barSpacer.Enabled = False
        Me.barSpacer.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lblScreenStatus})
        Me.barSpacer.Location = New System.Drawing.Point(4, 581)
        Me.barSpacer.Name = "barSpacer"
        Me.barSpacer.Size = New System.Drawing.Size(1094, 17)
        Me.barSpacer.Stretch = True
        Me.barSpacer.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.barSpacer.TabIndex = 5
        Me.barSpacer.TabStop = False
        '
        'lblScreenStatus
        '
        Me.lblScreenStatus.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.lblScreenStatus.Name = "lblScreenStatus"
        Me.lblScreenStatus.Text = "lblScreenStatus"
        '
        'sdToolTip
        '
        Me.sdToolTip.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        '
        'screenLayout
        '
        Me.screenLayout.AllowDrop = True
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
        Me.screenLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 218.0!))
    End Sub

End Class
End Namespace
