Namespace Designers

    Partial Class ScreenDesigner
        Inherits DevComponents.DotNetBar.Office2007RibbonForm

        Friend WithEvents lblItemNumber As DevComponents.DotNetBar.LabelItem
        Friend WithEvents lblPrepCategory As DevComponents.DotNetBar.LabelItem
        Friend WithEvents cmbPrepCategory As DevComponents.DotNetBar.ComboBoxItem
        Friend WithEvents lblPrepSequence As DevComponents.DotNetBar.LabelItem
        Friend WithEvents cmbPrepSequence As DevComponents.DotNetBar.ComboBoxItem
        Friend WithEvents lblItemDescription As DevComponents.DotNetBar.LabelItem
        Friend WithEvents itcPrepSequence As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents itcPreps As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents itcPrepCategory As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents pnlCouponTab As DevComponents.DotNetBar.RibbonPanel
        Friend WithEvents rbCouponAllowance As DevComponents.DotNetBar.RibbonBar
        Friend WithEvents rbCouponDiscountOption As DevComponents.DotNetBar.RibbonBar
        Friend WithEvents rbCouponAccess As DevComponents.DotNetBar.RibbonBar
        Friend WithEvents rtiCouponProperties As DevComponents.DotNetBar.RibbonTabItem
        Friend WithEvents itcCouponAllowance As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents btnMultipleUse As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnSingleUse As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents itcCouponDiscountOption As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents btnLowestPriced As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnHighestPrice As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents itcCouponAccess As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents btnManagerAccess As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents btnRegularUsersAccess As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents rbGratuity As DevComponents.DotNetBar.RibbonBar
        Friend WithEvents itcGratuityAndService As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents chkIncludeInServiceCalculations As DevComponents.DotNetBar.CheckBoxItem
        Friend WithEvents chkIncludeGratuityCalculations As DevComponents.DotNetBar.CheckBoxItem
        Friend WithEvents rbMiscOptions As DevComponents.DotNetBar.RibbonBar
        Friend WithEvents itcMiscOptions1 As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents chkSeatNumber As DevComponents.DotNetBar.CheckBoxItem
        Friend WithEvents chkCoupons As DevComponents.DotNetBar.CheckBoxItem
        Friend WithEvents chkTitleOnly As DevComponents.DotNetBar.CheckBoxItem
        Friend WithEvents itcMiscOptions2 As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents chkManagers As DevComponents.DotNetBar.CheckBoxItem
        Friend WithEvents chkApplyTaxes As DevComponents.DotNetBar.CheckBoxItem
        Friend WithEvents rbCustomerCoverCounts As DevComponents.DotNetBar.RibbonBar
        Friend WithEvents itcCustomerCover As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents chkSetCoverCount As DevComponents.DotNetBar.CheckBoxItem
        Friend WithEvents itcCustomerCount As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents lblCustomerCount As DevComponents.DotNetBar.LabelItem
        Friend WithEvents txtCustomerCount As DevComponents.DotNetBar.TextBoxItem
        Friend WithEvents itcCoverCount As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents lblCoverCount As DevComponents.DotNetBar.LabelItem
        Friend WithEvents txtCoverCount As DevComponents.DotNetBar.TextBoxItem
        Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents rbPrintOptions As DevComponents.DotNetBar.RibbonBar
        Friend WithEvents itcPrintOptions As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents chkPrintZeroDollar As DevComponents.DotNetBar.CheckBoxItem
        Friend WithEvents chkPrintScaleLabel As DevComponents.DotNetBar.CheckBoxItem
        Friend WithEvents rbButtonName As DevComponents.DotNetBar.RibbonBar
        Friend WithEvents txtButtonName As DevComponents.DotNetBar.TextBoxItem
        Friend WithEvents txtButtonDescription As DevComponents.DotNetBar.TextBoxItem
        Friend WithEvents cmdSaveScreenLayout As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents rbScreenName As DevComponents.DotNetBar.RibbonBar
        Friend WithEvents txtScreenName As DevComponents.DotNetBar.TextBoxItem
    End Class

End Namespace
