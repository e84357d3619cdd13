Option Strict On
Option Explicit On

Imports System
Imports System.Drawing

Namespace Project
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    Public Class Images
        
        Private Shared m_InnerResourceManager As System.Resources.ResourceManager
        
        Public Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_add_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_add_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_blue_down_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_blue_down_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_blue_left_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_blue_left_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_blue_right_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_blue_right_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_blue_up_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_blue_up_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_cameras_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_cameras_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_check_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_check_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_copy_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_copy_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_cut_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_cut_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_data_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_data_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_delete_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_delete_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_disk_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_disk_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_down_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_down_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_edit_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_edit_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_filter_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_filter_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_key_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_key_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_locked_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_locked_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_multi_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_multi_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_multidb_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_multidb_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_redo_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_redo_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_refresh_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_refresh_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_right_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_right_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_save_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_save_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_search_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_search_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_settings_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_settings_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_shield_apply_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_shield_apply_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_shield_blue_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_shield_blue_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_shield_delete_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_shield_delete_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_shield_green_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_shield_green_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_shield_help_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_shield_help_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_shield_red_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_shield_red_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_shield_warn_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_shield_warn_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_shield_yellow_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_shield_yellow_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_undo_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_undo_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_unlocked_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_unlocked_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_up_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_up_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property project_world_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("project_world_48x48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Public Shared ReadOnly Property product_in_proccess_48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("product_in_proccess_48"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Blue_Down_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Blue_Down_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Blue_Left_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Blue_Left_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Blue_Right_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Blue_Right_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Blue_Up_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Blue_Up_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Camera_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Camera_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Copy_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Copy_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Cut_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Cut_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Data_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Data_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Disc_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Disc_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Filter_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Filter_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Green_Add_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Green_Add_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Green_Check_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Green_Check_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Green_Down_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Green_Down_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Green_Right_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Green_Right_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Green_Up_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Green_Up_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Key_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Key_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Locked_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Locked_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_MultiData_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_MultiData_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Multiple_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Multiple_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Pen_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Pen_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Red_Delete_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Red_Delete_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Redo_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Redo_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Refresh_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Refresh_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Save_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Save_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Search_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Search_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Settings_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Settings_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Shield_Apply_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Shield_Apply_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Shield_Blue_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Shield_Blue_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Shield_Delete_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Shield_Delete_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Shield_Green_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Shield_Green_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Shield_Help_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Shield_Help_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Shield_Red_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Shield_Red_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Shield_Warning_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Shield_Warning_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Shield_Yellow_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Shield_Yellow_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Undo_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Undo_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_Unlocked_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_Unlocked_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public Shared ReadOnly Property DeploymentGroup_World_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("DeploymentGroup_World_24x24"),System.Drawing.Bitmap)
            End Get
        End Property
        
        Shared Sub New()
            m_InnerResourceManager = New System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Images).Assembly)
        End Sub
    End Class
End Namespace
