Option Strict On
Option Explicit On
Imports System


Namespace Coupon
    
    '''<summary>
    '''  Represents strongly typed wizard string resources to produce culture specific text for the coupon wizard
    '''</summary>
    Public Class Text
        
        Private Shared m_InnerResourceManager As Global.System.Resources.ResourceManager
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Shared Sub New()
            m_InnerResourceManager = New Global.System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Text).Assembly)
        End Sub
        
        Public Shared ReadOnly Property SelectAction_HelpLinkText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectAction_HelpLinkText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectAction_HelpText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectAction_HelpText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectCreateAction_HelpText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectCreateAction_HelpText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectCouponType_Title() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectCouponType_Title"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectCouponType_HelpLinkText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectCouponType_HelpLinkText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectCouponType_HelpText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectCouponType_HelpText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectCouponType_CmdCompText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectCouponType_CmdCompText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectCouponType_CmdCompDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectCouponType_CmdCompDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectCouponType_CmdPrevailingText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectCouponType_CmdPrevailingText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectCouponType_CmdPrevailingDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectCouponType_CmdPrevailingDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectCouponType_CmdPriceReductionText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectCouponType_CmdPriceReductionText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectCouponType_CmdPriceReductionDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectCouponType_CmdPriceReductionDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectCouponType_CmdOpenDollarText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectCouponType_CmdOpenDollarText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectCouponType_CmdOpenDollarDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectCouponType_CmdOpenDollarDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectCompType_Title() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectCompType_Title"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectCompType_CmdBOGOText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectCompType_CmdBOGOText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectCompType_CmdBOGODescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectCompType_CmdBOGODescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectCompType_CmdCompText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectCompType_CmdCompText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectCompType_CmdCompDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectCompType_CmdCompDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property ChooseCouponAccess_Tittle() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ChooseCouponAccess_Tittle"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property ChooseCouponAccess_OptionManagers() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ChooseCouponAccess_OptionManagers"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property ChooseCouponAccess_OptionAllUsers() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ChooseCouponAccess_OptionAllUsers"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property ChooseCompOption_Title() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ChooseCompOption_Title"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property ChooseCompOption_OptionLowPriceText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ChooseCompOption_OptionLowPriceText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property ChooseCompOption_OptionLowPriceDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ChooseCompOption_OptionLowPriceDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property ChooseCompOption_OptionHighPriceText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ChooseCompOption_OptionHighPriceText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property ChooseCompOption_OptionHighPriceDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ChooseCompOption_OptionHighPriceDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property ChooseCouponAllowance_OptionMultipleText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ChooseCouponAllowance_OptionMultipleText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property ChooseCouponAllowance_OptionMultipleDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ChooseCouponAllowance_OptionMultipleDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property ChooseCouponAllowance_OptionSingleText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ChooseCouponAllowance_OptionSingleText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property ChooseCouponAllowance_OptionSingleDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ChooseCouponAllowance_OptionSingleDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectGroupQualifier_Title() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectGroupQualifier_Title"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectGroupQualifier_CmdAddButtonsByCategoryText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectGroupQualifier_CmdAddButtonsByCategoryText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectGroupQualifier_CmdAddButtonsByCategoryDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectGroupQualifier_CmdAddButtonsByCategoryDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectGroupQualifier_CmdAddButtonsByScreenText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectGroupQualifier_CmdAddButtonsByScreenText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectGroupQualifier_CmdAddButtonsByScreenDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectGroupQualifier_CmdAddButtonsByScreenDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectGroupQualifier_CmdDoneText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectGroupQualifier_CmdDoneText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectGroupQualifier_lblDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectGroupQualifier_lblDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectGroupQualifier_HelpLinkText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectGroupQualifier_HelpLinkText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectGroupQualifier_HelpText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectGroupQualifier_HelpText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectMinorCategories_Title() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectMinorCategories_Title"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectMinorCategories_CmbMajorCategories() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectMinorCategories_CmbMajorCategories"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectMinorCategories_CmbQualifierGroup() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectMinorCategories_CmbQualifierGroup"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectMinorCategories_Grid() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectMinorCategories_Grid"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectMinorCategories_CmdSwitchToOrderScreenText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectMinorCategories_CmdSwitchToOrderScreenText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectMinorCategories_CmdSwitchToOrderScreenDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectMinorCategories_CmdSwitchToOrderScreenDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property ManageGroupQualifiers_Title() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ManageGroupQualifiers_Title"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property ManageGroupQualifiers_CmdYesText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ManageGroupQualifiers_CmdYesText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property ManageGroupQualifiers_CmdYesDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ManageGroupQualifiers_CmdYesDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property ManageGroupQualifiers_CmdNoText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ManageGroupQualifiers_CmdNoText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property ManageGroupQualifiers_CmdNoDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ManageGroupQualifiers_CmdNoDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectQualifierType_Title() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectQualifierType_Title"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectQualifierType_CmdMinorCategoriesText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectQualifierType_CmdMinorCategoriesText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectQualifierType_CmdMinorCategoriesDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectQualifierType_CmdMinorCategoriesDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectQualifierType_CmdOrderScreensText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectQualifierType_CmdOrderScreensText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectQualifierType_CmdOrderScreensDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectQualifierType_CmdOrderScreensDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectQualifierType_CmdNeitherText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectQualifierType_CmdNeitherText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectQualifierType_CmdNeitherDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectQualifierType_CmdNeitherDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property EnterCompQuantity_Title() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("EnterCompQuantity_Title"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property EnterCompQuantity_lblQuantity() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("EnterCompQuantity_lblQuantity"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property EnterCompQuantity_lblDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("EnterCompQuantity_lblDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property EnterCompQuantity_HelpText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("EnterCompQuantity_HelpText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property EnterMinimumPurchase_Title() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("EnterMinimumPurchase_Title"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property EnterMinimumPurchase_lblDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("EnterMinimumPurchase_lblDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectScreenButton_Title() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectScreenButton_Title"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectScreenButton_lblButtonName() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectScreenButton_lblButtonName"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectScreenButton_lblQualifierGroup() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectScreenButton_lblQualifierGroup"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectScreenButton_ChkShowSelected() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectScreenButton_ChkShowSelected"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectScreenButton_CmdSwithToCategoriesText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectScreenButton_CmdSwithToCategoriesText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectScreenButton_CmdSwithToCategoriesDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectScreenButton_CmdSwithToCategoriesDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property EnterAmount_Title() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("EnterAmount_Title"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property ChooseDecreasePrice_Title() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ChooseDecreasePrice_Title"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property ChooseDecreasePrice_OptionYesText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ChooseDecreasePrice_OptionYesText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property ChooseDecreasePrice_OptionYesDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ChooseDecreasePrice_OptionYesDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property ChooseDecreasePrice_OptionNoText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ChooseDecreasePrice_OptionNoText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property ChooseDecreasePrice_OptionNoDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("ChooseDecreasePrice_OptionNoDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectItemRestriction_Title() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectItemRestriction_Title"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectItemRestriction_CmdYesText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectItemRestriction_CmdYesText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectItemRestriction_CmdYesDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectItemRestriction_CmdYesDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectItemRestriction_CmdNoText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectItemRestriction_CmdNoText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectItemRestriction_CmdNoDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectItemRestriction_CmdNoDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SearchDialog_Screen() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SearchDialog_Screen"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SearchDialog_ScreenTier() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SearchDialog_ScreenTier"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SelectGroupQualifier_CmdDoneDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SelectGroupQualifier_CmdDoneDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property EnterMinimumPurchase_HelpText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("EnterMinimumPurchase_HelpText"),String)
            End Get
        End Property
    End Class
End Namespace

Namespace Discounts
    
    '''<summary>
    '''  Represents strongly typed wizard images for Discount Management
    '''</summary>
    Public Class Images
        
        Private Shared m_InnerResourceManager As Global.System.Resources.ResourceManager
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Shared Sub New()
            m_InnerResourceManager = New Global.System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Images).Assembly)
        End Sub
        
        Public Shared ReadOnly Property discount_add_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_add_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_blue_down_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_blue_down_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_blue_left_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_blue_left_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_blue_rigt_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_blue_rigt_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_blue_up_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_blue_up_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_camera_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_camera_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_check_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_check_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_copy_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_copy_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_cut_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_cut_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_data_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_data_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_delete_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_delete_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_disk_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_disk_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_down_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_down_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_edit_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_edit_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_filter_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_filter_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_key_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_key_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_locked_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_locked_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_multi_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_multi_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_multidb_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_multidb_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_redo_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_redo_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_refresh_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_refresh_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_right_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_right_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_save_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_save_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_search_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_search_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_settings_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_settings_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_shield_apply_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_shield_apply_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_shield_blue_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_shield_blue_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_shield_delete_48x4() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_shield_delete_48x4"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_shield_green_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_shield_green_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_shield_help_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_shield_help_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_shield_red_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_shield_red_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_shield_warn_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_shield_warn_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_shield_yellow_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_shield_yellow_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_undo_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_undo_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_unlocked_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_unlocked_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_up_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_up_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property discount_world_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("discount_world_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property coin_48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coin_48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property coin_16() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("coin_16"),System.Drawing.Bitmap)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  Represents strongly typed wizard string resources to produce culture specific text for the discount wizards
    '''</summary>
    Public Class Text
        
        Private Shared m_InnerResourceManager As Global.System.Resources.ResourceManager
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Shared Sub New()
            m_InnerResourceManager = New Global.System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Text).Assembly)
        End Sub
        
        Public Shared ReadOnly Property DiscountSelectAction_HelpLinkText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("DiscountSelectAction_HelpLinkText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property DiscountSelectAction_HelpText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("DiscountSelectAction_HelpText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property DiscountSelectCreateAction_HelpText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("DiscountSelectCreateAction_HelpText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property DiscountEnterDiscountLevels_HelpLinkText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("DiscountEnterDiscountLevels_HelpLinkText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property DiscountEnterDiscountLevels_HelpText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("DiscountEnterDiscountLevels_HelpText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property DiscountEnterDiscountLevels_DescriptionText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("DiscountEnterDiscountLevels_DescriptionText"),String)
            End Get
        End Property
    End Class
End Namespace

Namespace Generic
    
    '''<summary>
    '''  Represents strongly typed wizard images
    '''</summary>
    Public Class Images
        
        Private Shared m_InnerResourceManager As Global.System.Resources.ResourceManager
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Shared Sub New()
            m_InnerResourceManager = New Global.System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Images).Assembly)
        End Sub
        
        Public Shared ReadOnly Property CheckBoxChecked() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("CheckBoxChecked"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property CheckBoxUnchecked() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("CheckBoxUnchecked"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property User() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("User"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property SecurityRole() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SecurityRole"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property CheckBoxPartial() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("CheckBoxPartial"),System.Drawing.Bitmap)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  Represents strongly typed wizard string resources to produce culture-specific and localizable wizard text
    '''</summary>
    Public Class Text
        
        Private Shared m_InnerResourceManager As Global.System.Resources.ResourceManager
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Shared Sub New()
            m_InnerResourceManager = New Global.System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Text).Assembly)
        End Sub
        
        Public Shared ReadOnly Property TaskObject() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("TaskObject"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property TaskAddObject() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("TaskAddObject"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property TaskManageObject() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("TaskManageObject"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property TaskAddAnObject() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("TaskAddAnObject"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property TaskManageAnObject() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("TaskManageAnObject"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property WizardHeader_Title() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("WizardHeader_Title"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property WizardHeader_Adding() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("WizardHeader_Adding"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property WizardHeader_Copying() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("WizardHeader_Copying"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property WizardHeader_Managing() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("WizardHeader_Managing"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property WizardHeader_TurnOn() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("WizardHeader_TurnOn"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property WizardHeader_TurnOff() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("WizardHeader_TurnOff"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property EnterName_Title() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("EnterName_Title"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property EnterName_lblName() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("EnterName_lblName"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property CmdAddAnObjectText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("CmdAddAnObjectText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property CmdAddObjectText() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("CmdAddObjectText"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property CmdAddObjectDescription() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("CmdAddObjectDescription"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property HelpLinkText_WhatShouldIDo() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("HelpLinkText_WhatShouldIDo"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property HyperlinkText_AdvancedSearch() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("HyperlinkText_AdvancedSearch"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property Search_Title() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("Search_Title"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SearchDialog_FindWhat() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SearchDialog_FindWhat"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SearchDialog_OfType() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SearchDialog_OfType"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SearchDialog_LookIn() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SearchDialog_LookIn"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SearchDialog_AllMajors() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SearchDialog_AllMajors"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SearchDialog_AllMinors() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SearchDialog_AllMinors"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SearchDialog_AllProjects() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SearchDialog_AllProjects"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SearchDialog_Title() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SearchDialog_Title"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SearchDialog_CmdFind() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SearchDialog_CmdFind"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property SearchDialog_CmdDone() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("SearchDialog_CmdDone"),String)
            End Get
        End Property
        
        Public Shared ReadOnly Property Modify_Title() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("Modify_Title"),String)
            End Get
        End Property
    End Class
End Namespace
