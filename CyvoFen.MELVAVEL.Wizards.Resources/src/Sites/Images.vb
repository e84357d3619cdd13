' Exposes bitmaps stored under sites_ and Site_ keys as shared read-only properties. Each property
' is a getter that passes its string literal to one ResourceManager and casts the result to
' Bitmap. The manager is built once in the shared constructor and kept in a shared field that
' every getter reads, so callers never create an instance, and the first read of any property
' triggers that construction. Two families sit side by side: lowercase keys ending in _48x48 and
' Pascal-cased keys ending in _24x24. Their names do not map one-to-one between the two sizes.
Imports System.Drawing

Namespace Sites
    Public Class Images
        ''' <summary>
        ''' Lookup uses the current thread's UI culture and falls back through parent cultures to
        ''' the neutral resources. If the resource file loads but has no entry under this key,
        ''' GetObject returns Nothing and CType passes Nothing through, so the caller gets Nothing
        ''' rather than an exception. An entry of another type, such as a string, makes CType throw
        ''' InvalidCastException. The key must match the resource name exactly, because the manager
        ''' is created without setting IgnoreCase.
        ''' </summary>
        Public Shared ReadOnly Property sites_add_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_add_48x48"), Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' The blue arrow keys cover down, left, right and up. Renaming a property leaves its key
        ''' untouched, so a rename needs no change to the resource file, but editing the string
        ''' literal does.
        ''' </summary>
        Public Shared ReadOnly Property sites_blue_down_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_blue_down_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_blue_left_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_blue_left_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_blue_right_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_blue_right_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_blue_up_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_blue_up_48x48"), Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' Nothing in this class keeps the bitmap it returns, so reading a property inside a loop
        ''' repeats the resource lookup on every pass.
        ''' </summary>
        Public Shared ReadOnly Property sites_camera_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_camera_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_check_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_check_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_copy_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_copy_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_cut_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_cut_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_data_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_data_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_delete_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_delete_48x48"), Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' The 48 pixel key spells disk, while the 24 pixel counterpart below uses Disc. Code that
        ''' builds a key by swapping the size suffix finds no entry and gets Nothing; for example,
        ''' sites_disk_48x48 becomes Site_Disk_24x24, which does not exist.
        ''' </summary>
        Public Shared ReadOnly Property sites_disk_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_disk_48x48"), Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' The plain down, right and up arrows at this size sit next to the blue set, and none of
        ''' these properties is a plain left arrow.
        ''' </summary>
        Public Shared ReadOnly Property sites_down_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_down_48x48"), Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' No 24 pixel property has Edit in its key, so a size-swapped lookup for this icon returns
        ''' Nothing.
        ''' </summary>
        Public Shared ReadOnly Property sites_edit_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_edit_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_filter_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_filter_48x48"), Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' key, locked and unlocked are independent entries, and each one must exist in the
        ''' resource file on its own for its getter to return a bitmap.
        ''' </summary>
        Public Shared ReadOnly Property sites_key_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_key_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_locked_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_locked_48x48"), Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' multi and multidb are separate keys here. Their 24 pixel family members are named
        ''' Multiple and MultiData, so text substitution alone cannot pair the two families.
        ''' </summary>
        Public Shared ReadOnly Property sites_multi_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_multi_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_multidb_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_multidb_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_redo_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_redo_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_refresh_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_refresh_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_right_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_right_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_save_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_save_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_search_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_search_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_settings_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_settings_48x48"), Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' The shield keys come in eight variants at this size (apply, blue, delete, green, help,
        ''' red, warn and yellow), matched by eight Site_Shield properties in the 24 pixel family.
        ''' </summary>
        Public Shared ReadOnly Property sites_shield_apply_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_shield_apply_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_shield_blue_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_shield_blue_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_shield_delete_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_shield_delete_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_shield_green_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_shield_green_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_shield_help_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_shield_help_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_shield_red_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_shield_red_48x48"), Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' warn is abbreviated at this size but spelled Warning at 24 pixels, another place where
        ''' the keys of the two families diverge.
        ''' </summary>
        Public Shared ReadOnly Property sites_shield_warn_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_shield_warn_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_shield_yellow_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_shield_yellow_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_undo_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_undo_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_unlocked_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_unlocked_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_up_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_up_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property sites_world_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("sites_world_48x48"), Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' This key follows neither naming pattern: it has no sites_ prefix and a single 48 suffix
        ''' instead of 48x48, yet it is read from the same manager under exactly this name.
        ''' </summary>
        Public Shared ReadOnly Property store_house_48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("store_house_48"), Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' The 24 pixel family starts here. Its keys are Pascal-cased and prefixed Site_ rather
        ''' than sites_, and because lookup is case-sensitive, changing the casing of any literal
        ''' below breaks that lookup.
        ''' </summary>
        Public Shared ReadOnly Property Site_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Blue_Down_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Blue_Down_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Blue_Left_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Blue_Left_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Blue_Right_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Blue_Right_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Blue_Up_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Blue_Up_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Camera_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Camera_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Copy_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Copy_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Cut_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Cut_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Data_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Data_24x24"), Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' Disc here, against disk in the 48 pixel family; the resource entry must be named with
        ''' this exact spelling.
        ''' </summary>
        Public Shared ReadOnly Property Site_Disc_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Disc_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Filter_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Filter_24x24"), Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' Add, Check and the Down, Right and Up arrows at this size carry a Green segment that
        ''' their 48 pixel counterparts lack. The green arrows here have no left direction.
        ''' </summary>
        Public Shared ReadOnly Property Site_Green_Add_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Green_Add_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Green_Check_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Green_Check_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Green_Down_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Green_Down_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Green_Right_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Green_Right_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Green_Up_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Green_Up_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Key_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Key_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Locked_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Locked_24x24"), Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' MultiData and Multiple are two distinct keys, so using the wrong property silently
        ''' returns the other entry instead of failing.
        ''' </summary>
        Public Shared ReadOnly Property Site_MultiData_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_MultiData_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Multiple_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Multiple_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Pen_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Pen_24x24"), Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' Red_Delete carries a colour segment, and Shield_Delete below is a separate key.
        ''' </summary>
        Public Shared ReadOnly Property Site_Red_Delete_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Red_Delete_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Redo_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Redo_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Refresh_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Refresh_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Save_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Save_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Search_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Search_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Settings_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Settings_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Shield_Apply_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Shield_Apply_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Shield_Blue_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Shield_Blue_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Shield_Delete_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Shield_Delete_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Shield_Green_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Shield_Green_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Shield_Help_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Shield_Help_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Shield_Red_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Shield_Red_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Shield_Warning_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Shield_Warning_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Shield_Yellow_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Shield_Yellow_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Undo_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Undo_24x24"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property Site_Unlocked_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_Unlocked_24x24"), Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' Site_World_24x24 is the last getter. Adding an icon takes both a resource entry under
        ''' the exact key and a property of this same shape, because the class never enumerates the
        ''' resource file.
        ''' </summary>
        Public Shared ReadOnly Property Site_World_24x24() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("Site_World_24x24"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Holds the one manager that every getter reads. Its Nothing initializer runs before the
        ''' shared constructor body, which replaces it, so no getter ever reads Nothing from this
        ''' field.
        ''' </summary>
        Private Shared m_InnerResourceManager As System.Resources.ResourceManager = Nothing

        ''' <summary>
        ''' Runs once, before the first access to any shared member, under the runtime's
        ''' type-initialization lock, so concurrent first reads cannot create two managers. If it
        ''' throws, every later access to the class raises TypeInitializationException.
        ''' </summary>
        Shared Sub New()
            ' The base name is the manifest name of the embedded .resources file, and the Sites
            ' and Taxes resource classes all use this same literal, so each reads that file
            ' through its own manager. GetType(Images).Assembly resolves to the assembly compiled
            ' with this class, which must embed that file for lookups to succeed; satellite
            ' assemblies for other UI cultures are located relative to it. The constructor only
            ' records these values, so a wrong base name surfaces later as
            ' MissingManifestResourceException on the first GetObject call.
            m_InnerResourceManager = New System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Images).Assembly)
        End Sub
    End Class
End Namespace
