Option Strict On
Option Explicit On


Namespace Items
    Public Class Images

        Private Shared m_InnerResourceManager As System.Resources.ResourceManager = Nothing

        Shared Sub New()
            m_InnerResourceManager = New System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Images).Assembly)
        End Sub

        Public Shared ReadOnly Property items_add_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_add_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_blue_down_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_blue_down_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_blue_left_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_blue_left_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_blue_right_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_blue_right_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_blue_up_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_blue_up_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_camera_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_camera_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_check_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_check_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_copy_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_copy_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_cut_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_cut_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_data_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_data_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_delete_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_delete_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_disk_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_disk_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_down_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_down_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_edit_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_edit_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_filter_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_filter_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_key_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_key_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_locked_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_locked_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_multi_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_multi_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_multidb_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_multidb_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_redo_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_redo_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_refresh_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_refresh_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_right_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_right_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_save_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_save_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_search_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_search_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_settings_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_settings_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_shield_apply_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_shield_apply_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_shield_blue_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_shield_blue_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_shield_delete_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_shield_delete_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_shield_green_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_shield_green_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_shield_help_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_shield_help_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_shield_red_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_shield_red_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_shield_warn_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_shield_warn_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_shield_yellow_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_shield_yellow_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_undo_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_undo_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_unlocked_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_unlocked_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_up_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_up_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property items_world_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("items_world_48x48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property barcode_48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("barcode_48"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property barcode_24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("barcode_24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Blue_Down_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Blue_Down_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Blue_Left_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Blue_Left_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Blue_Right_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Blue_Right_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Blue_Up_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Blue_Up_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Camera_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Camera_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Copy_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Copy_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Cut_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Cut_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Data_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Data_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Disc_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Disc_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Filter_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Filter_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Green_Add_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Green_Add_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Green_Check_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Green_Check_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Green_Down_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Green_Down_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Green_Right_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Green_Right_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Green_Up_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Green_Up_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Key_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Key_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Locked_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Locked_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_MultiData_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_MultiData_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Multiple_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Multiple_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Pen_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Pen_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Red_Delete_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Red_Delete_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Redo_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Redo_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Refresh_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Refresh_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Save_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Save_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Search_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Search_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Settings_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Settings_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Shield_Apply_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Shield_Apply_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Shield_Blue_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Shield_Blue_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Shield_Delete_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Shield_Delete_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Shield_Green_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Shield_Green_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Shield_Help_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Shield_Help_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Shield_Red_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Shield_Red_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Shield_Warning_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Shield_Warning_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Shield_Yellow_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Shield_Yellow_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Undo_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Undo_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_Unlocked_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_Unlocked_24x24"), System.Drawing.Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Item_World_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Item_World_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

    End Class
End Namespace
