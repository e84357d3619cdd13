Option Strict On
Option Explicit On


Namespace Buttons
    
    Public Class Images
        
        Private Shared m_InnerResourceManager As System.Resources.ResourceManager = Nothing
        
        Shared Sub New()
            m_InnerResourceManager = New System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Images).Assembly)
        End Sub
        
        Public Shared ReadOnly Property Button_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Blue_Down_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Blue_Down_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Blue_Left_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Blue_Left_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Blue_Right_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Blue_Right_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Blue_Up_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Blue_Up_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Camera_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Camera_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Copy_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Copy_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Cut_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Cut_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Data_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Data_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Disc_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Disc_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Filter_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Filter_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Green_Add_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Green_Add_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Green_Check_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Green_Check_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Green_Down_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Green_Down_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Green_Right_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Green_Right_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Green_Up_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Green_Up_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Key_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Key_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Locked_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Locked_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_MultiData_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_MultiData_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Multiple_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Multiple_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Pen_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Pen_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Red_Delete_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Red_Delete_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Redo_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Redo_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Refresh_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Refresh_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Save_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Save_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Search_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Search_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Settings_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Settings_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Shield_Apply_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Shield_Apply_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Shield_Blue_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Shield_Blue_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Shield_Delete_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Shield_Delete_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Shield_Green_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Shield_Green_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Shield_Help_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Shield_Help_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Shield_Red_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Shield_Red_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Shield_Warning_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Shield_Warning_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Shield_Yellow_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Shield_Yellow_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Undo_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Undo_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_Unlocked_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_Unlocked_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Button_World_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Button_World_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
    End Class
    
    Public Class Text
        
        Private Shared m_InnerResourceManager As System.Resources.ResourceManager = Nothing
        
        Shared Sub New()
            m_InnerResourceManager = New System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Text).Assembly)
        End Sub
        
        Public Shared ReadOnly Property ButtonSelectAction_HelpText() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ButtonSelectAction_HelpText"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ButtonSelectCreateAction_HelpText() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ButtonSelectCreateAction_HelpText"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ButtonSelectType_HelpText() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ButtonSelectType_HelpText"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ButtonSelectType_CmdSellText() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ButtonSelectType_CmdSellText"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ButtonSelectType_CmdDescription() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ButtonSelectType_CmdDescription"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ChooseTaxType_HelpText() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ChooseTaxType_HelpText"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ButtonSelectPrepCategory_HelpText() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ButtonSelectPrepCategory_HelpText"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ButtonSelectPrepSequence_HelpText() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ButtonSelectPrepSequence_HelpText"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ChooseButtonModifierType_Title() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ChooseButtonModifierType_Title"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ChooseButtonModifierType_OptionComboText() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ChooseButtonModifierType_OptionComboText"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ChooseButtonModifierType_OptionComboDescription() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ChooseButtonModifierType_OptionComboDescription"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ChooseButtonModifierType_HelpLinkText() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ChooseButtonModifierType_HelpLinkText"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ChooseButtonModifierType_HelpText() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ChooseButtonModifierType_HelpText"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ModifierSelectModifierGroup_CmdManageModifierGroupText() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ModifierSelectModifierGroup_CmdManageModifierGroupText"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ModifierSelectModifierGroup_CmdManageModifierGroupDescription() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ModifierSelectModifierGroup_CmdManageModifierGroupDescription"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ModifierSelectAction_Title() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ModifierSelectAction_Title"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ModifierSelectAction_CmdAddModifierText() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ModifierSelectAction_CmdAddModifierText"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ModifierSelectAction_CmdAddModifierDescription() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ModifierSelectAction_CmdAddModifierDescription"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ModifierSelectAction_CmdModifyModifierText() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ModifierSelectAction_CmdModifyModifierText"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ModifierSelectAction_CmdModifyModifierDescription() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ModifierSelectAction_CmdModifyModifierDescription"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ModifierSelectAction_HelpLinkText() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ModifierSelectAction_HelpLinkText"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ModifierSelectAction_HelpText() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ModifierSelectAction_HelpText"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ModifierSelectModifier_Title() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ModifierSelectModifier_Title"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ButtonAdvancedProperties_HelpText() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ButtonAdvancedProperties_HelpText"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ButtonSelectButtonCopy_Title() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ButtonSelectButtonCopy_Title"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ButtonSelectButtonModify_Title() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ButtonSelectButtonModify_Title"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ButtonSelectButtonFromScreen_Title() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ButtonSelectButtonFromScreen_Title"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ButtonSelectButton_lblSearch() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ButtonSelectButton_lblSearch"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ButtonSelectModifyAction_CmdManageSettingsText() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ButtonSelectModifyAction_CmdManageSettingsText"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ButtonSelectModifyAction_CmdManageSettingsDescription() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ButtonSelectModifyAction_CmdManageSettingsDescription"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ButtonSelectModifyAction_CmdManageItemText() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ButtonSelectModifyAction_CmdManageItemText"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ButtonSelectModifyAction_CmdManageItemDescription() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ButtonSelectModifyAction_CmdManageItemDescription"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ModifierChooseButtonModifierTypeAdvanced_Title() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ModifierChooseButtonModifierTypeAdvanced_Title"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ModifierChooseButtonModifierTypeAdvanced_HelpLinkText() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ModifierChooseButtonModifierTypeAdvanced_HelpLinkText"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ModifierChooseButtonModifierTypeAdvanced_HelpText() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ModifierChooseButtonModifierTypeAdvanced_HelpText"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ButtonEnterLanguageText_HelpText() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ButtonEnterLanguageText_HelpText"), String)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property ChooseOptionRouting_HelpText() As String
            Get
                Dim ret As String
                ret = CType(Text.m_InnerResourceManager.GetObject("ChooseOptionRouting_HelpText"), String)
                Return ret
            End Get
        End Property
    End Class
End Namespace

Namespace Concept
    
    Public Class Images
        
        Private Shared m_InnerResourceManager As System.Resources.ResourceManager = Nothing
        
        Shared Sub New()
            m_InnerResourceManager = New System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Images).Assembly)
        End Sub
        
        Public Shared ReadOnly Property concept_add_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_add_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_blue_down_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_blue_down_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_blue_left_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_blue_left_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_blue_right_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_blue_right_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_blue_up_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_blue_up_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_camera_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_camera_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_check_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_check_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_copy_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_copy_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_cut_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_cut_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_data_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_data_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_delete_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_delete_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_disk_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_disk_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_down_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_down_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_edit_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_edit_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_filter_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_filter_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_key_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_key_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_locked_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_locked_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_multi_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_multi_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_multidb_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_multidb_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_redo_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_redo_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_refresh_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_refresh_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_right_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_right_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_save_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_save_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_search_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_search_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_settings_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_settings_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_shield_apply_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_shield_apply_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_shield_blue_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_shield_blue_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_shield_delete_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_shield_delete_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_shield_green_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_shield_green_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_shield_help_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_shield_help_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_shield_red_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_shield_red_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_shield_warn_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_shield_warn_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_shield_yellow_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_shield_yellow_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_undo_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_undo_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_unlocked_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_unlocked_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_up_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_up_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property concept_world_48x48() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("concept_world_48x48"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        Public Shared ReadOnly Property TaskImage() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("TaskImage"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Blue_Down_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Blue_Down_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Blue_Left_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Blue_Left_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Blue_Right_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Blue_Right_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Blue_Up_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Blue_Up_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Camera_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Camera_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Copy_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Copy_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Cut_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Cut_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Data_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Data_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Disc_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Disc_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Filter_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Filter_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Green_Add_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Green_Add_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Green_Check_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Green_Check_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Green_Down_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Green_Down_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Green_Right_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Green_Right_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Green_Up_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Green_Up_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Key_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Key_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Locked_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Locked_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_MultiData_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_MultiData_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Multiple_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Multiple_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Pen_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Pen_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Red_Delete_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Red_Delete_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Redo_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Redo_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Refresh_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Refresh_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Save_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Save_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Search_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Search_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Settings_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Settings_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Shield_Apply_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Shield_Apply_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Shield_Blue_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Shield_Blue_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Shield_Delete_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Shield_Delete_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Shield_Green_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Shield_Green_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Shield_Help_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Shield_Help_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Shield_Red_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Shield_Red_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Shield_Warning_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Shield_Warning_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Shield_Yellow_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Shield_Yellow_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Undo_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Undo_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_Unlocked_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_Unlocked_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property Concept_World_24x24() As System.Drawing.Bitmap
            Get
                Dim ret As System.Drawing.Bitmap
                ret = CType(Images.m_InnerResourceManager.GetObject("Concept_World_24x24"), System.Drawing.Bitmap)
                Return ret
            End Get
        End Property
    End Class
End Namespace
