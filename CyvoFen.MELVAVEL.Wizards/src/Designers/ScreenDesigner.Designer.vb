Namespace Designers
Partial Class ScreenDesigner
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScreenDesigner))
        Me.ribbonMain = New DevComponents.DotNetBar.RibbonControl()
        Me.pnlButtonPropertiesTab = New DevComponents.DotNetBar.RibbonPanel()
        Me.rbScreenTier = New DevComponents.DotNetBar.RibbonBar()
        Me.itcTiers = New DevComponents.DotNetBar.ItemContainer()
        Me.lblSelectScreenTier = New DevComponents.DotNetBar.LabelItem()
        Me.cmbRibbonScreenTiers = New DevComponents.DotNetBar.ComboBoxItem()
        Me.cmdRibbonManageTierGroup = New DevComponents.DotNetBar.ButtonItem()
        Me.rbButtonLayout = New DevComponents.DotNetBar.RibbonBar()
        Me.itcButton = New DevComponents.DotNetBar.ItemContainer()
        Me.itcButtonLayout = New DevComponents.DotNetBar.ItemContainer()
        Me.cmdMoveButtonUp = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdMoveButtonDown = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdMoveButtonLeft = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdMoveButtonRight = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdGrowButton = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdShrinkButton = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.cmdDeleteButton = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdSortAZ = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer5 = New DevComponents.DotNetBar.ItemContainer()
        Me.lblButtonColor = New DevComponents.DotNetBar.LabelItem()
        Me.cmbPosiColor = New DevComponents.DotNetBar.ComboBoxItem()
        Me.rbItem = New DevComponents.DotNetBar.RibbonBar()
        Me.cmdManageItem = New System.Windows.Forms.LinkLabel()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.lblItemName = New DevComponents.DotNetBar.LabelItem()
        Me.lblItemDescription = New DevComponents.DotNetBar.LabelItem()
        Me.lblItemNumber = New DevComponents.DotNetBar.LabelItem()
        Me.rbButtonName = New DevComponents.DotNetBar.RibbonBar()
        Me.cmdManageButton = New System.Windows.Forms.LinkLabel()
        Me.txtButtonName = New DevComponents.DotNetBar.TextBoxItem()
        Me.txtButtonDescription = New DevComponents.DotNetBar.TextBoxItem()
        Me.rbAddButton = New DevComponents.DotNetBar.RibbonBar()
        Me.cmdAddMenuItemButton = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdAddFunctionButton = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdAddCouponButton = New DevComponents.DotNetBar.ButtonItem()
        Me.pnlScreenTab = New DevComponents.DotNetBar.RibbonPanel()
        Me.rbScreenLayout = New DevComponents.DotNetBar.RibbonBar()
        Me.cmdRibbonDailySpecial = New DevComponents.DotNetBar.ButtonItem()
        Me.itcScreenLayout = New DevComponents.DotNetBar.ItemContainer()
        Me.cmdRibbonShowQuantityButtons = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdRibbonFourColumn = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdRibbonFiveColumn = New DevComponents.DotNetBar.ButtonItem()
        Me.rbScreenName = New DevComponents.DotNetBar.RibbonBar()
        Me.txtScreenName = New DevComponents.DotNetBar.TextBoxItem()
        Me.txtScreenDescription = New DevComponents.DotNetBar.TextBoxItem()
        Me.lblScreenDesc = New DevComponents.DotNetBar.LabelItem()
        Me.pnlCouponTab = New DevComponents.DotNetBar.RibbonPanel()
        Me.rbCouponCellType12Option = New DevComponents.DotNetBar.RibbonBar()
        Me.ItemContainer4 = New DevComponents.DotNetBar.ItemContainer()
        Me.btnApplyToFirstSeparateCheck = New DevComponents.DotNetBar.ButtonItem()
        Me.btnDoNotApplyToFirstSeparateCheck = New DevComponents.DotNetBar.ButtonItem()
        Me.rbCouponReporting = New DevComponents.DotNetBar.RibbonBar()
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer()
        Me.btnReportAsDiscount = New DevComponents.DotNetBar.ButtonItem()
        Me.btnReportRegular = New DevComponents.DotNetBar.ButtonItem()
        Me.rbSaveLayout = New DevComponents.DotNetBar.RibbonBar()
        Me.cmdSaveLayout = New DevComponents.DotNetBar.ButtonItem()
        Me.rbCouponAccess = New DevComponents.DotNetBar.RibbonBar()
        Me.itcCouponAccess = New DevComponents.DotNetBar.ItemContainer()
        Me.btnManagerAccess = New DevComponents.DotNetBar.ButtonItem()
        Me.btnRegularUsersAccess = New DevComponents.DotNetBar.ButtonItem()
        Me.rbCouponAllowance = New DevComponents.DotNetBar.RibbonBar()
        Me.itcCouponAllowance = New DevComponents.DotNetBar.ItemContainer()
        Me.btnMultipleUse = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSingleUse = New DevComponents.DotNetBar.ButtonItem()
        Me.rbCouponDiscountOption = New DevComponents.DotNetBar.RibbonBar()
        Me.itcCouponDiscountOption = New DevComponents.DotNetBar.ItemContainer()
        Me.btnLowestPriced = New DevComponents.DotNetBar.ButtonItem()
        Me.btnHighestPrice = New DevComponents.DotNetBar.ButtonItem()
        Me.pnlAdvancedPropertiesTab = New DevComponents.DotNetBar.RibbonPanel()
        Me.rbTaxOptions = New DevComponents.DotNetBar.RibbonBar()
        Me.itcTaxOptions = New DevComponents.DotNetBar.ItemContainer()
        Me.cmdTaxed = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdTaxIncluded = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdNotTaxed = New DevComponents.DotNetBar.ButtonItem()
        Me.rbMiscOptions = New DevComponents.DotNetBar.RibbonBar()
        Me.itcMiscOptions1 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkSeatNumber = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkCoupons = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkTitleOnly = New DevComponents.DotNetBar.CheckBoxItem()
        Me.itcMiscOptions2 = New DevComponents.DotNetBar.ItemContainer()
        Me.chkManagers = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkApplyTaxes = New DevComponents.DotNetBar.CheckBoxItem()
        Me.rbCustomerCoverCounts = New DevComponents.DotNetBar.RibbonBar()
        Me.itcCustomerCover = New DevComponents.DotNetBar.ItemContainer()
        Me.chkSetCoverCount = New DevComponents.DotNetBar.CheckBoxItem()
        Me.itcCustomerCount = New DevComponents.DotNetBar.ItemContainer()
        Me.lblCustomerCount = New DevComponents.DotNetBar.LabelItem()
        Me.txtCustomerCount = New DevComponents.DotNetBar.TextBoxItem()
        Me.itcCoverCount = New DevComponents.DotNetBar.ItemContainer()
        Me.lblCoverCount = New DevComponents.DotNetBar.LabelItem()
        Me.txtCoverCount = New DevComponents.DotNetBar.TextBoxItem()
        Me.rbGratuity = New DevComponents.DotNetBar.RibbonBar()
        Me.itcGratuityAndService = New DevComponents.DotNetBar.ItemContainer()
        Me.chkIncludeInServiceCalculations = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkIncludeInService2Calculations = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkIncludeGratuityCalculations = New DevComponents.DotNetBar.CheckBoxItem()
        Me.rbPrintOptions = New DevComponents.DotNetBar.RibbonBar()
        Me.itcPrintOptions = New DevComponents.DotNetBar.ItemContainer()
        Me.chkPrintZeroDollar = New DevComponents.DotNetBar.CheckBoxItem()
        Me.chkPrintScaleLabel = New DevComponents.DotNetBar.CheckBoxItem()
        Me.rbPrepCategorySequence = New DevComponents.DotNetBar.RibbonBar()
        Me.itcPrepSequence = New DevComponents.DotNetBar.ItemContainer()
        Me.itcPreps = New DevComponents.DotNetBar.ItemContainer()
        Me.lblPrepSequence = New DevComponents.DotNetBar.LabelItem()
        Me.cmbPrepSequence = New DevComponents.DotNetBar.ComboBoxItem()
        Me.itcPrepCategory = New DevComponents.DotNetBar.ItemContainer()
        Me.lblPrepCategory = New DevComponents.DotNetBar.LabelItem()
        Me.cmbPrepCategory = New DevComponents.DotNetBar.ComboBoxItem()
        Me.rtiButtonProperties = New DevComponents.DotNetBar.RibbonTabItem()
        Me.rtiButtonPropertiesAdvanced = New DevComponents.DotNetBar.RibbonTabItem()
        Me.rtiCouponProperties = New DevComponents.DotNetBar.RibbonTabItem()
        Me.rtiScreen = New DevComponents.DotNetBar.RibbonTabItem()
        Me.startButton = New DevComponents.DotNetBar.Office2007StartButton()
        Me.itcStartMenuMain = New DevComponents.DotNetBar.ItemContainer()
        Me.itcStartMenuBody = New DevComponents.DotNetBar.ItemContainer()
        Me.itcStartMenuItems = New DevComponents.DotNetBar.ItemContainer()
        Me.cmdStartMenuOpenOtherScreen = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdStartMenuSaveCurrentScreen = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdStartMenuPrint = New DevComponents.DotNetBar.ButtonItem()
        Me.itcStartMenuText = New DevComponents.DotNetBar.ItemContainer()
        Me.lblSelectedStartMenuItemHeader = New DevComponents.DotNetBar.LabelItem()
        Me.lblSelectedStartMenuItemInfo = New DevComponents.DotNetBar.LabelItem()
        Me.itcStartMenuFooter = New DevComponents.DotNetBar.ItemContainer()
        Me.cmdStartMenuItemLaunchScreenWizard = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdExitDesigner = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdSaveScreenLayout = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdOpenScreenLayout = New DevComponents.DotNetBar.ButtonItem()
        Me.qtMainCustomizer = New DevComponents.DotNetBar.QatCustomizeItem()
        Me.barSpacer = New DevComponents.DotNetBar.Bar()
        Me.lblScreenStatus = New DevComponents.DotNetBar.LabelItem()
        Me.sdToolTip = New DevComponents.DotNetBar.SuperTooltip()
        Me.screenLayout = New CyvoFen.MELVAVEL.Wizards.POSiScreenDesigner()
        Me.ribbonMain.SuspendLayout()
        Me.pnlButtonPropertiesTab.SuspendLayout()
        Me.rbItem.SuspendLayout()
        Me.rbButtonName.SuspendLayout()
        Me.pnlScreenTab.SuspendLayout()
        Me.pnlCouponTab.SuspendLayout()
        Me.pnlAdvancedPropertiesTab.SuspendLayout()
        CType(Me.barSpacer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ribbonMain
        '
        Me.ribbonMain.CaptionVisible = True
        Me.ribbonMain.Controls.Add(Me.pnlButtonPropertiesTab)
        Me.ribbonMain.Controls.Add(Me.pnlAdvancedPropertiesTab)
        Me.ribbonMain.Controls.Add(Me.pnlScreenTab)
        Me.ribbonMain.Controls.Add(Me.pnlCouponTab)
        Me.ribbonMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.ribbonMain.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.rtiButtonProperties, Me.rtiButtonPropertiesAdvanced, Me.rtiCouponProperties, Me.rtiScreen})
        Me.ribbonMain.KeyTipsFont = New System.Drawing.Font("Tahoma", 7.0!)
        Me.ribbonMain.Location = New System.Drawing.Point(4, 1)
        Me.ribbonMain.Name = "ribbonMain"
        Me.ribbonMain.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.ribbonMain.QuickToolbarItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.startButton, Me.cmdSaveScreenLayout, Me.cmdOpenScreenLayout, Me.qtMainCustomizer})
        Me.ribbonMain.Size = New System.Drawing.Size(1094, 156)
        Me.ribbonMain.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ribbonMain.TabGroupHeight = 14
        Me.ribbonMain.TabIndex = 0
        '
        'pnlButtonPropertiesTab
        '
        Me.pnlButtonPropertiesTab.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.pnlButtonPropertiesTab.Controls.Add(Me.rbScreenTier)
        Me.pnlButtonPropertiesTab.Controls.Add(Me.rbButtonLayout)
        Me.pnlButtonPropertiesTab.Controls.Add(Me.rbItem)
        Me.pnlButtonPropertiesTab.Controls.Add(Me.rbButtonName)
        Me.pnlButtonPropertiesTab.Controls.Add(Me.rbAddButton)
        Me.pnlButtonPropertiesTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlButtonPropertiesTab.Location = New System.Drawing.Point(0, 53)
        Me.pnlButtonPropertiesTab.Name = "pnlButtonPropertiesTab"
        Me.pnlButtonPropertiesTab.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.pnlButtonPropertiesTab.Size = New System.Drawing.Size(1094, 101)
        Me.pnlButtonPropertiesTab.TabIndex = 3
        '
        'rbScreenTier
        '
        Me.rbScreenTier.AutoOverflowEnabled = True
        Me.rbScreenTier.Dock = System.Windows.Forms.DockStyle.Left
        Me.rbScreenTier.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.itcTiers})
        Me.rbScreenTier.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbScreenTier.Location = New System.Drawing.Point(606, 0)
        Me.rbScreenTier.Name = "rbScreenTier"
        Me.rbScreenTier.Size = New System.Drawing.Size(212, 98)
        Me.rbScreenTier.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbScreenTier.TabIndex = 4
        Me.rbScreenTier.Text = "Screen Tiers"
        '
        'itcTiers
        '
        Me.itcTiers.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.itcTiers.MinimumSize = New System.Drawing.Size(0, 0)
        Me.itcTiers.Name = "itcTiers"
        Me.itcTiers.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lblSelectScreenTier, Me.cmbRibbonScreenTiers, Me.cmdRibbonManageTierGroup})
        '
        'lblSelectScreenTier
        '
        Me.lblSelectScreenTier.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.lblSelectScreenTier.Name = "lblSelectScreenTier"
        Me.lblSelectScreenTier.PaddingLeft = 4
        Me.lblSelectScreenTier.Text = "Screen Tier Selection"
        '
        'cmbRibbonScreenTiers
        '
        Me.cmbRibbonScreenTiers.ComboWidth = 200
        Me.cmbRibbonScreenTiers.ItemHeight = 16
        Me.cmbRibbonScreenTiers.Name = "cmbRibbonScreenTiers"
        Me.sdToolTip.SetSuperTooltip(Me.cmbRibbonScreenTiers, New DevComponents.DotNetBar.SuperTooltipInfo("Screen Tier Selection", "", "Select a screen tier to work with.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.cmbRibbonScreenTiers.Text = "ComboBoxItem1"
        '
        'cmdRibbonManageTierGroup
        '
        Me.cmdRibbonManageTierGroup.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.cmdRibbonManageTierGroup.Name = "cmdRibbonManageTierGroup"
        Me.sdToolTip.SetSuperTooltip(Me.cmdRibbonManageTierGroup, New DevComponents.DotNetBar.SuperTooltipInfo("New Tier", "", "Add a new Screen Tier to the concept.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.cmdRibbonManageTierGroup.Text = "Manage Screen Tier Group"
        '
        'rbButtonLayout
        '
        Me.rbButtonLayout.AutoOverflowEnabled = True
        Me.rbButtonLayout.Dock = System.Windows.Forms.DockStyle.Left
        Me.rbButtonLayout.Enabled = False
        Me.rbButtonLayout.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.itcButton})
        Me.rbButtonLayout.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbButtonLayout.Location = New System.Drawing.Point(361, 0)
        Me.rbButtonLayout.Name = "rbButtonLayout"
        Me.rbButtonLayout.Size = New System.Drawing.Size(245, 98)
        Me.rbButtonLayout.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbButtonLayout.TabIndex = 3
        Me.rbButtonLayout.Text = "Size and Color"
        '
        'itcButton
        '
        Me.itcButton.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.itcButton.MinimumSize = New System.Drawing.Size(0, 0)
        Me.itcButton.Name = "itcButton"
        Me.itcButton.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.itcButtonLayout, Me.ItemContainer2, Me.ItemContainer5})
        '
        'itcButtonLayout
        '
        Me.itcButtonLayout.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Center
        Me.itcButtonLayout.MinimumSize = New System.Drawing.Size(0, 0)
        Me.itcButtonLayout.Name = "itcButtonLayout"
        Me.itcButtonLayout.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cmdMoveButtonUp, Me.cmdMoveButtonDown, Me.cmdMoveButtonLeft, Me.cmdMoveButtonRight, Me.cmdGrowButton, Me.cmdShrinkButton})
        '
        'cmdMoveButtonUp
        '
        Me.cmdMoveButtonUp.Image = CType(resources.GetObject("cmdMoveButtonUp.Image"), System.Drawing.Image)
        Me.cmdMoveButtonUp.Name = "cmdMoveButtonUp"
        Me.sdToolTip.SetSuperTooltip(Me.cmdMoveButtonUp, New DevComponents.DotNetBar.SuperTooltipInfo("Up", "", "Move current button up.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.cmdMoveButtonUp.Text = "Up"
        '
        'cmdMoveButtonDown
        '
        Me.cmdMoveButtonDown.Image = CType(resources.GetObject("cmdMoveButtonDown.Image"), System.Drawing.Image)
        Me.cmdMoveButtonDown.Name = "cmdMoveButtonDown"
        Me.sdToolTip.SetSuperTooltip(Me.cmdMoveButtonDown, New DevComponents.DotNetBar.SuperTooltipInfo("Down", "", "Move current button down", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.cmdMoveButtonDown.Text = "Down"
        '
        'cmdMoveButtonLeft
        '
        Me.cmdMoveButtonLeft.Image = CType(resources.GetObject("cmdMoveButtonLeft.Image"), System.Drawing.Image)
        Me.cmdMoveButtonLeft.Name = "cmdMoveButtonLeft"
        Me.sdToolTip.SetSuperTooltip(Me.cmdMoveButtonLeft, New DevComponents.DotNetBar.SuperTooltipInfo("Left", "", "Move current button left", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.cmdMoveButtonLeft.Text = "Left"
        '
        'cmdMoveButtonRight
        '
        Me.cmdMoveButtonRight.Image = CType(resources.GetObject("cmdMoveButtonRight.Image"), System.Drawing.Image)
        Me.cmdMoveButtonRight.Name = "cmdMoveButtonRight"
        Me.sdToolTip.SetSuperTooltip(Me.cmdMoveButtonRight, New DevComponents.DotNetBar.SuperTooltipInfo("Right", "", "Move current button right", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.cmdMoveButtonRight.Text = "Right"
        '
        'cmdGrowButton
        '
        Me.cmdGrowButton.Image = CType(resources.GetObject("cmdGrowButton.Image"), System.Drawing.Image)
        Me.cmdGrowButton.Name = "cmdGrowButton"
        Me.sdToolTip.SetSuperTooltip(Me.cmdGrowButton, New DevComponents.DotNetBar.SuperTooltipInfo("Expand", "", "Expand the selected button up one size.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.cmdGrowButton.Text = "Grow"
        '
        'cmdShrinkButton
        '
        Me.cmdShrinkButton.Image = CType(resources.GetObject("cmdShrinkButton.Image"), System.Drawing.Image)
        Me.cmdShrinkButton.Name = "cmdShrinkButton"
        Me.sdToolTip.SetSuperTooltip(Me.cmdShrinkButton, New DevComponents.DotNetBar.SuperTooltipInfo("Contract", "", "Contract the selected button one size.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.cmdShrinkButton.Text = "Shrink"
        '
        'ItemContainer2
        '
        Me.ItemContainer2.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cmdDeleteButton, Me.cmdSortAZ})
        '
        'cmdDeleteButton
        '
        Me.cmdDeleteButton.BeginGroup = True
        Me.cmdDeleteButton.Name = "cmdDeleteButton"
        Me.sdToolTip.SetSuperTooltip(Me.cmdDeleteButton, New DevComponents.DotNetBar.SuperTooltipInfo("Delete", "", "Delete the current button from the screen.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.cmdDeleteButton.Text = "Delete"
        '
        'cmdSortAZ
        '
        Me.cmdSortAZ.Name = "cmdSortAZ"
        Me.cmdSortAZ.Text = "Sort Buttons A-Z"
        '
        'ItemContainer5
        '
        Me.ItemContainer5.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer5.Name = "ItemContainer5"
        Me.ItemContainer5.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lblButtonColor, Me.cmbPosiColor})
        '
        'lblButtonColor
        '
        Me.lblButtonColor.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.lblButtonColor.Name = "lblButtonColor"
        Me.lblButtonColor.Text = "Button Color"
        '
        'cmbPosiColor
        '
        Me.cmbPosiColor.ComboWidth = 115
        Me.cmbPosiColor.ItemHeight = 16
        Me.cmbPosiColor.Name = "cmbPosiColor"
        Me.sdToolTip.SetSuperTooltip(Me.cmbPosiColor, New DevComponents.DotNetBar.SuperTooltipInfo("Button Color", "", "Change the button color.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007Yellow))
        Me.cmbPosiColor.Text = "ComboBoxItem1"
        '
        'rbItem
        '
        Me.rbItem.AutoOverflowEnabled = False
        Me.rbItem.Controls.Add(Me.cmdManageItem)
        Me.rbItem.Dock = System.Windows.Forms.DockStyle.Left
        Me.rbItem.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1})
        Me.rbItem.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.rbItem.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbItem.Location = New System.Drawing.Point(193, 0)
        Me.rbItem.Name = "rbItem"
        Me.rbItem.ResizeOrderIndex = 1
        Me.rbItem.Size = New System.Drawing.Size(168, 98)
        Me.rbItem.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbItem.TabIndex = 0
        Me.rbItem.Text = "Item"
        '
        'cmdManageItem
        '
        Me.cmdManageItem.AutoSize = True
        Me.cmdManageItem.Location = New System.Drawing.Point(33, 50)
        Me.cmdManageItem.Name = "cmdManageItem"
        Me.cmdManageItem.Size = New System.Drawing.Size(110, 15)
        Me.cmdManageItem.TabIndex = 0
        Me.cmdManageItem.TabStop = True
        Me.cmdManageItem.Text = "manage base item"
        '
        'ItemContainer1
        '
        Me.ItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lblItemName, Me.lblItemDescription, Me.lblItemNumber})
        '
        'lblItemName
        '
        Me.lblItemName.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.lblItemName.Name = "lblItemName"
        Me.lblItemName.PaddingLeft = 4
        Me.lblItemName.Stretch = True
        Me.lblItemName.Text = "ItemName"
        Me.lblItemName.Width = 160
        '
        'lblItemDescription
        '
        Me.lblItemDescription.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.lblItemDescription.Name = "lblItemDescription"
        Me.lblItemDescription.PaddingLeft = 4
        Me.lblItemDescription.Stretch = True
        Me.lblItemDescription.Text = "ItemDescription"
        Me.lblItemDescription.Width = 160
        '
        'lblItemNumber
        '
        Me.lblItemNumber.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.lblItemNumber.Name = "lblItemNumber"
        Me.lblItemNumber.PaddingLeft = 4
        Me.lblItemNumber.Stretch = True
        Me.lblItemNumber.Text = "ItemNumber"
        Me.lblItemNumber.Width = 160
        '
        'rbButtonName
        '
        Me.rbButtonName.AutoOverflowEnabled = True
        Me.rbButtonName.Controls.Add(Me.cmdManageButton)
        Me.rbButtonName.Dock = System.Windows.Forms.DockStyle.Left
        Me.rbButtonName.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.txtButtonName, Me.txtButtonDescription})
        Me.rbButtonName.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.rbButtonName.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbButtonName.Location = New System.Drawing.Point(43, 0)
        Me.rbButtonName.Name = "rbButtonName"
        Me.rbButtonName.Size = New System.Drawing.Size(150, 98)
        Me.rbButtonName.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbButtonName.TabIndex = 4
        Me.rbButtonName.Text = "Button Name"
        '
        'cmdManageButton
        '
        Me.cmdManageButton.AutoSize = True
        Me.cmdManageButton.Location = New System.Drawing.Point(15, 50)
        Me.cmdManageButton.Name = "cmdManageButton"
        Me.cmdManageButton.Size = New System.Drawing.Size(120, 15)
        Me.cmdManageButton.TabIndex = 2
        Me.cmdManageButton.TabStop = True
        Me.cmdManageButton.Text = "manage base button"
        Me.cmdManageButton.Visible = False
        '
        'txtButtonName
        '
        Me.txtButtonName.AlwaysShowCaption = False
        Me.txtButtonName.ControlText = ""
        Me.txtButtonName.MaxLength = 16
        Me.txtButtonName.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.txtButtonName.Name = "txtButtonName"
        Me.txtButtonName.RecentlyUsed = False
        Me.txtButtonName.SelectedText = ""
        Me.txtButtonName.SelectionLength = 0
        Me.txtButtonName.SelectionStart = 0
        Me.txtButtonName.TextBoxWidth = 140
        '
        'txtButtonDescription
        '
        Me.txtButtonDescription.AlwaysShowCaption = False
        Me.txtButtonDescription.ControlText = ""
        Me.txtButtonDescription.Enabled = False
        Me.txtButtonDescription.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.txtButtonDescription.Name = "txtButtonDescription"
        Me.txtButtonDescription.RecentlyUsed = False
        Me.txtButtonDescription.SelectedText = ""
        Me.txtButtonDescription.SelectionLength = 0
        Me.txtButtonDescription.SelectionStart = 0
        Me.txtButtonDescription.TextBoxWidth = 140
        '
        'rbAddButton
        '
        Me.rbAddButton.AutoOverflowEnabled = True
        Me.rbAddButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.rbAddButton.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cmdAddMenuItemButton, Me.cmdAddFunctionButton, Me.cmdAddCouponButton})
        Me.rbAddButton.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.rbAddButton.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbAddButton.Location = New System.Drawing.Point(3, 0)
        Me.rbAddButton.Name = "rbAddButton"
        Me.rbAddButton.Size = New System.Drawing.Size(40, 98)
        Me.rbAddButton.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbAddButton.TabIndex = 2
        Me.rbAddButton.Text = "Add"
        '
        'cmdAddMenuItemButton
        '
        Me.cmdAddMenuItemButton.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.cmdAddMenuItemButton.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.cmdAddMenuItemButton.Name = "cmdAddMenuItemButton"
        Me.sdToolTip.SetSuperTooltip(Me.cmdAddMenuItemButton, New DevComponents.DotNetBar.SuperTooltipInfo("Add Sales Button", "", "Adds a new sales button", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007Yellow, True, False, New System.Drawing.Size(0, 0)))
        '
        'cmdAddFunctionButton
        '
        Me.cmdAddFunctionButton.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.cmdAddFunctionButton.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.cmdAddFunctionButton.Name = "cmdAddFunctionButton"
        Me.sdToolTip.SetSuperTooltip(Me.cmdAddFunctionButton, New DevComponents.DotNetBar.SuperTooltipInfo("Add Function", "", "Adds a new function button.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007Yellow, True, False, New System.Drawing.Size(0, 0)))
        '
        'cmdAddCouponButton
        '
        Me.cmdAddCouponButton.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.cmdAddCouponButton.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.cmdAddCouponButton.Name = "cmdAddCouponButton"
        Me.sdToolTip.SetSuperTooltip(Me.cmdAddCouponButton, New DevComponents.DotNetBar.SuperTooltipInfo("Add Coupon", "", "Adds a new coupon button", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007Yellow, True, False, New System.Drawing.Size(0, 0)))
        '
        'pnlScreenTab
        '
        Me.pnlScreenTab.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.pnlScreenTab.Controls.Add(Me.rbScreenLayout)
        Me.pnlScreenTab.Controls.Add(Me.rbScreenName)
        Me.pnlScreenTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlScreenTab.Location = New System.Drawing.Point(0, 53)
        Me.pnlScreenTab.Name = "pnlScreenTab"
        Me.pnlScreenTab.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.pnlScreenTab.Size = New System.Drawing.Size(1094, 101)
        Me.pnlScreenTab.TabIndex = 1
        Me.pnlScreenTab.Visible = False
        '
        'rbScreenLayout
        '
        Me.rbScreenLayout.AutoOverflowEnabled = True
        Me.rbScreenLayout.Dock = System.Windows.Forms.DockStyle.Left
        Me.rbScreenLayout.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cmdRibbonDailySpecial, Me.itcScreenLayout})
        Me.rbScreenLayout.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbScreenLayout.Location = New System.Drawing.Point(155, 0)
        Me.rbScreenLayout.Name = "rbScreenLayout"
        Me.rbScreenLayout.Size = New System.Drawing.Size(235, 98)
        Me.rbScreenLayout.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbScreenLayout.TabIndex = 1
        Me.rbScreenLayout.Text = "Screen"
        '
        'cmdRibbonDailySpecial
        '
        Me.cmdRibbonDailySpecial.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.cmdRibbonDailySpecial.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.cmdRibbonDailySpecial.Name = "cmdRibbonDailySpecial"
        Me.sdToolTip.SetSuperTooltip(Me.cmdRibbonDailySpecial, New DevComponents.DotNetBar.SuperTooltipInfo("Daily Special", "", "Flag this screen as a daily special (POSitouch specific)", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.cmdRibbonDailySpecial.Text = "Daily Special"
        Me.cmdRibbonDailySpecial.Visible = False
        '
        'itcScreenLayout
        '
        Me.itcScreenLayout.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.itcScreenLayout.MinimumSize = New System.Drawing.Size(150, 0)
        Me.itcScreenLayout.Name = "itcScreenLayout"
        Me.itcScreenLayout.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cmdRibbonShowQuantityButtons, Me.cmdRibbonFourColumn, Me.cmdRibbonFiveColumn})
        '
        'cmdRibbonShowQuantityButtons
        '
        Me.cmdRibbonShowQuantityButtons.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.cmdRibbonShowQuantityButtons.Name = "cmdRibbonShowQuantityButtons"
        Me.sdToolTip.SetSuperTooltip(Me.cmdRibbonShowQuantityButtons, New DevComponents.DotNetBar.SuperTooltipInfo("Show Quantity Buttons", "", "Displays Quantity buttons on the screen from the POS.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.cmdRibbonShowQuantityButtons.Text = "Show Quantity Buttons"
        '
        'cmdRibbonFourColumn
        '
        Me.cmdRibbonFourColumn.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.cmdRibbonFourColumn.Image = CType(resources.GetObject("cmdRibbonFourColumn.Image"), System.Drawing.Image)
        Me.cmdRibbonFourColumn.Name = "cmdRibbonFourColumn"
        Me.sdToolTip.SetSuperTooltip(Me.cmdRibbonFourColumn, New DevComponents.DotNetBar.SuperTooltipInfo("Four Column Layout", "", "Sets the screen to a 4x11 layout.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.cmdRibbonFourColumn.Text = "F&our Column Layout"
        '
        'cmdRibbonFiveColumn
        '
        Me.cmdRibbonFiveColumn.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.cmdRibbonFiveColumn.Image = CType(resources.GetObject("cmdRibbonFiveColumn.Image"), System.Drawing.Image)
        Me.cmdRibbonFiveColumn.Name = "cmdRibbonFiveColumn"
        Me.sdToolTip.SetSuperTooltip(Me.cmdRibbonFiveColumn, New DevComponents.DotNetBar.SuperTooltipInfo("Five Column Layout", "", "Sets the screen to a 5x11 layout.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.cmdRibbonFiveColumn.Text = "F&ive Column Layout"
        '
        'rbScreenName
        '
        Me.rbScreenName.AutoOverflowEnabled = True
        Me.rbScreenName.Dock = System.Windows.Forms.DockStyle.Left
        Me.rbScreenName.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.txtScreenName, Me.txtScreenDescription, Me.lblScreenDesc})
        Me.rbScreenName.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.rbScreenName.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbScreenName.Location = New System.Drawing.Point(3, 0)
        Me.rbScreenName.Name = "rbScreenName"
        Me.rbScreenName.Size = New System.Drawing.Size(152, 98)
        Me.rbScreenName.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbScreenName.TabIndex = 5
        Me.rbScreenName.Text = "Screen Name"
        '
        'txtScreenName
        '
        Me.txtScreenName.AlwaysShowCaption = False
        Me.txtScreenName.ControlText = ""
        Me.txtScreenName.MaxLength = 254
        Me.txtScreenName.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.txtScreenName.Name = "txtScreenName"
        Me.txtScreenName.RecentlyUsed = False
        Me.txtScreenName.SelectedText = ""
        Me.txtScreenName.SelectionLength = 0
        Me.txtScreenName.SelectionStart = 0
        Me.txtScreenName.TextBoxWidth = 140
        Me.txtScreenName.Tooltip = "Screen Name"
        '
        'txtScreenDescription
        '
        Me.txtScreenDescription.AlwaysShowCaption = False
        Me.txtScreenDescription.ControlText = ""
        Me.txtScreenDescription.MaxLength = 254
        Me.txtScreenDescription.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.txtScreenDescription.Name = "txtScreenDescription"
        Me.txtScreenDescription.RecentlyUsed = False
        Me.txtScreenDescription.SelectedText = ""
        Me.txtScreenDescription.SelectionLength = 0
        Me.txtScreenDescription.SelectionStart = 0
        Me.txtScreenDescription.TextBoxWidth = 64
        '
        'lblScreenDesc
        '
        Me.lblScreenDesc.BorderType = DevComponents.DotNetBar.eBorderType.None
        Me.lblScreenDesc.Name = "lblScreenDesc"
        Me.lblScreenDesc.Text = "Screen Description"
        '
        'pnlCouponTab
        '
        Me.pnlCouponTab.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.pnlCouponTab.Controls.Add(Me.rbCouponCellType12Option)
        Me.pnlCouponTab.Controls.Add(Me.rbCouponReporting)
        Me.pnlCouponTab.Controls.Add(Me.rbSaveLayout)
        Me.pnlCouponTab.Controls.Add(Me.rbCouponAccess)
        Me.pnlCouponTab.Controls.Add(Me.rbCouponAllowance)
        Me.pnlCouponTab.Controls.Add(Me.rbCouponDiscountOption)
        Me.pnlCouponTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCouponTab.Location = New System.Drawing.Point(0, 53)
        Me.pnlCouponTab.Name = "pnlCouponTab"
        Me.pnlCouponTab.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.pnlCouponTab.Size = New System.Drawing.Size(1094, 101)
        Me.pnlCouponTab.TabIndex = 5
        Me.pnlCouponTab.Visible = False
        '
        'rbCouponCellType12Option
        '
        Me.rbCouponCellType12Option.AutoOverflowEnabled = True
        Me.rbCouponCellType12Option.CanCustomize = False
        Me.rbCouponCellType12Option.Dock = System.Windows.Forms.DockStyle.Left
        Me.rbCouponCellType12Option.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer4})
        Me.rbCouponCellType12Option.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbCouponCellType12Option.Location = New System.Drawing.Point(501, 0)
        Me.rbCouponCellType12Option.Name = "rbCouponCellType12Option"
        Me.rbCouponCellType12Option.Size = New System.Drawing.Size(199, 98)
        Me.rbCouponCellType12Option.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbCouponCellType12Option.TabIndex = 4
        Me.rbCouponCellType12Option.Text = "Discount"
        '
        'ItemContainer4
        '
        Me.ItemContainer4.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer4.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer4.Name = "ItemContainer4"
        Me.ItemContainer4.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnApplyToFirstSeparateCheck, Me.btnDoNotApplyToFirstSeparateCheck})
        '
        'btnApplyToFirstSeparateCheck
        '
        Me.btnApplyToFirstSeparateCheck.Name = "btnApplyToFirstSeparateCheck"
        Me.btnApplyToFirstSeparateCheck.Text = "Apply to first separate check"
        '
        'btnDoNotApplyToFirstSeparateCheck
        '
        Me.btnDoNotApplyToFirstSeparateCheck.Name = "btnDoNotApplyToFirstSeparateCheck"
        Me.btnDoNotApplyToFirstSeparateCheck.Text = "Do not apply to first separate check"
        '
        'rbCouponReporting
        '
        Me.rbCouponReporting.AutoOverflowEnabled = True
        Me.rbCouponReporting.CanCustomize = False
        Me.rbCouponReporting.Dock = System.Windows.Forms.DockStyle.Left
        Me.rbCouponReporting.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer3})
        Me.rbCouponReporting.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbCouponReporting.Location = New System.Drawing.Point(390, 0)
        Me.rbCouponReporting.Name = "rbCouponReporting"
        Me.rbCouponReporting.Size = New System.Drawing.Size(111, 98)
        Me.rbCouponReporting.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbCouponReporting.TabIndex = 3
        Me.rbCouponReporting.Text = "Reporting"
        '
        'ItemContainer3
        '
        Me.ItemContainer3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer3.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnReportAsDiscount, Me.btnReportRegular})
        '
        'btnReportAsDiscount
        '
        Me.btnReportAsDiscount.Name = "btnReportAsDiscount"
        Me.btnReportAsDiscount.Text = "Report as Discount"
        '
        'btnReportRegular
        '
        Me.btnReportRegular.Name = "btnReportRegular"
        Me.btnReportRegular.Text = "Report regular"
        '
        'rbSaveLayout
        '
        Me.rbSaveLayout.AutoOverflowEnabled = True
        Me.rbSaveLayout.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cmdSaveLayout})
        Me.rbSaveLayout.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbSaveLayout.Location = New System.Drawing.Point(927, 0)
        Me.rbSaveLayout.Name = "rbSaveLayout"
        Me.rbSaveLayout.Size = New System.Drawing.Size(48, 94)
        Me.rbSaveLayout.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.rbSaveLayout.TabIndex = 0
        Me.rbSaveLayout.Text = "Save"
        Me.rbSaveLayout.Visible = False
        '
        'cmdSaveLayout
        '
        Me.cmdSaveLayout.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.cmdSaveLayout.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.cmdSaveLayout.Name = "cmdSaveLayout"
        Me.sdToolTip.SetSuperTooltip(Me.cmdSaveLayout, New DevComponents.DotNetBar.SuperTooltipInfo("Save", "", "Save the screen", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Office2007Yellow, True, False, New System.Drawing.Size(0, 0)))
        Me.cmdSaveLayout.Text = "&Save"
        '
        'rbCouponAccess
        '
        Me.rbCouponAccess.AutoOverflowEnabled = True
        Me.rbCouponAccess.CanCustomize = False
        Me.rbCouponAccess.Dock = System.Windows.Forms.DockStyle.Left
        Me.rbCouponAccess.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.itcCouponAccess})
        Me.rbCouponAccess.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.rbCouponAccess.Location = New System.Drawing.Point(279, 0)
        Me.rbCouponAccess.Name = "rbCouponAccess"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
    End Sub

End Class
End Namespace
