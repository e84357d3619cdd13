Imports System.Resources
Imports System.Reflection

Imports System.Drawing

Namespace SiteGroup


#Region "Images Strongly Typed Resource Wrapper"
    ''' <summary>
    ''' Strongly typed access to the images in the assembly
    ''' </summary>
    Public Class Images


#Region "Constants"

#End Region

#Region "Variables"

        ''' <summary>
        ''' Private Member that stores our ResourceManger which allows us to access the Surces
        ''' </summary>
        Private Shared m_InnerResourceManager As ResourceManager = Nothing

#End Region

#Region "Properties"
        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_add_48x48() As Bitmap
            Get
                ' Every property follows this pattern. The key literal must match the resource
                ' entry name exactly, including case, because the manager is created without
                ' IgnoreCase. If the key is absent, GetObject returns Nothing and CType passes
                ' Nothing to the caller without throwing. An entry of a type other than Bitmap
                ' throws InvalidCastException. Lookup uses the current UI culture and falls back
                ' through parent cultures to the neutral resources.
                Return CType(m_InnerResourceManager.GetObject("group_add_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_blue_down_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_blue_down_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_blue_left_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_blue_left_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_blue_right_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_blue_right_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_blue_up_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_blue_up_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_camera_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_camera_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_check_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_check_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_copy_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_copy_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_cut_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_cut_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_data_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_data_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_delete_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_delete_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_disk_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_disk_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_down_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_down_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_edit_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_edit_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_filter_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_filter_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_key_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_key_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_locked_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_locked_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_multi_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_multi_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_multidb_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_multidb_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_redo_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_redo_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_refresh_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_refresh_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_right_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_right_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_saved_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_saved_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_search_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_search_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_settings_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_settings_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_shield_apply_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_shield_apply_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_shield_blue_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_shield_blue_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_shield_delete_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_shield_delete_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_shield_green_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_shield_green_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_shield_help_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_shield_help_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_shield_red_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_shield_red_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_shield_warn_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_shield_warn_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_shield_yellow_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_shield_yellow_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_undo_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_undo_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_unlocked_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_unlocked_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_up_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_up_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property group_world_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("group_world_48x48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property net_48() As Bitmap
            Get
                ' This key does not follow the group_*_48x48 pattern of its neighbours. It must
                ' stay as written for the lookup to find the entry.
                Return CType(m_InnerResourceManager.GetObject("net_48"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_24x24() As Bitmap
            Get
                ' From here on, keys use the SiteGroup_ prefix, mixed case and a 24x24 suffix. The
                ' two families also differ in wording: Disc here against disk above, Warning
                ' against warn, MultiData against multidb. A key of one size therefore cannot be
                ' built from the other by swapping the suffix. The size in a key is only part of
                ' the name; nothing here checks the dimensions of the returned bitmap.
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Blue_Down_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Blue_Down_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Blue_Left_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Blue_Left_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Blue_Right_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Blue_Right_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Blue_Up_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Blue_Up_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Camera_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Camera_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Copy_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Copy_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Cut_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Cut_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Data_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Data_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Disc_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Disc_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Filter_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Filter_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Green_Add_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Green_Add_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Green_Check_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Green_Check_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Green_Down_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Green_Down_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Green_Right_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Green_Right_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Green_Up_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Green_Up_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Key_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Key_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Locked_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Locked_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_MultiData_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_MultiData_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Multiple_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Multiple_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Pen_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Pen_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Red_Delete_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Red_Delete_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Redo_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Redo_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Refresh_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Refresh_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Save_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Save_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Search_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Search_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Settings_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Settings_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Shield_Apply_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Shield_Apply_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Shield_Blue_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Shield_Blue_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Shield_Delete_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Shield_Delete_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Shield_Green_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Shield_Green_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Shield_Help_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Shield_Help_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Shield_Red_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Shield_Red_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Shield_Warning_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Shield_Warning_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Shield_Yellow_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Shield_Yellow_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Undo_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Undo_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_Unlocked_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_Unlocked_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Gets a Bitmap image from the current resource set
        ''' </summary>
        Public Shared ReadOnly Property SiteGroup_World_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("SiteGroup_World_24x24"), Bitmap)
            End Get
        End Property

#End Region

        ''' <summary>
        ''' Static Constructor
        ''' </summary>
        Shared Sub New()
            ' The shared constructor runs once, before the first access to any shared member, so
            ' no getter ever reads the field while it is still Nothing. Taking the assembly from
            ' GetType(Images) binds the lookup to the assembly holding this class, not to the
            ' caller's. The resources must therefore be embedded alongside this class.
            Dim assm As Assembly = GetType(Images).Assembly

            ' The base name is the full manifest name without the culture and the .resources
            ' extension. It names the root Resources set, not one under SiteGroup, so Text reads
            ' the same set. Creating the manager does not open the set. A wrong base name first
            ' shows up at the first property read, as MissingManifestResourceException.
            m_InnerResourceManager = New ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", assm)
        End Sub


        ''' <summary>
        ''' Public Constructor
        ''' </summary>
        Public Sub New()
            ' All members are Shared, so an instance carries no state. Properties are read through
            ' the class name, and constructing an instance does not affect any lookup.
            MyBase.New()
        End Sub

    End Class

#End Region

End Namespace
