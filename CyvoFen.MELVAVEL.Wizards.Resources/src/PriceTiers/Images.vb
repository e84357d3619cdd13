' Exposes a fixed set of bitmaps from the assembly's embedded resources as shared read-only
' properties, so callers name an image by property instead of passing a key string around. One
' ResourceManager is created once by the shared constructor and held in a shared field that every
' getter uses. Each getter passes its own literal key to GetObject and converts the result to
' Bitmap. Nothing is cached in this class, so every property read performs a fresh lookup through
' the manager. The getters fall into a 48-suffixed wizard set, a three-size dollar sign set and a
' 24-suffixed toolbar set, and callers need nothing initialized before reading any of them.
Namespace PriceTiers
Public Class Images

    ''' <summary>
    ''' Shared by all getters in the class. The initializer sets it to Nothing and the shared
    ''' constructor then replaces it. The runtime finishes that constructor before any shared
    ''' property can be read, so a getter never sees the Nothing value.
    ''' </summary>
    Private Shared m_InnerResourceManager As System.Resources.ResourceManager = Nothing

    ''' <summary>
    ''' The runtime runs this once per application domain, before the first access to any shared
    ''' member, and blocks other threads until it completes, so the manager's creation needs no
    ''' locking of its own.
    ''' </summary>
    Shared Sub New()
        ' The base name is the embedded resource's full name without its .resources extension, and
        ' the lookup is made in the assembly that defines Images. The constructor does not check
        ' that such a resource exists; a wrong base name surfaces only at the first GetObject
        ' call, as a MissingManifestResourceException. Text builds its own manager with the same
        ' base name.
        m_InnerResourceManager = New System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Images).Assembly)
    End Sub


    '******************************
    'WIZARD IMAGES
    '******************************
    Public Shared ReadOnly Property price_add_48x48() As System.Drawing.Bitmap
        Get
            ' GetObject searches the current UI culture's resources first and falls back toward
            ' the neutral resources. The key is matched exactly and case-sensitively. A missing
            ' key returns Nothing, which CType passes through as a Nothing Bitmap, while an entry
            ' of another type makes CType throw InvalidCastException. Every getter below follows
            ' this same path.
            Return CType(m_InnerResourceManager.GetObject("price_add_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    ''' <summary>
    ''' The four blue arrow getters differ only in their literal key. The literal, not the property
    ''' name, decides which entry is loaded: renaming a property leaves the lookup unchanged, while
    ''' editing the literal changes which resource is read.
    ''' </summary>
    Public Shared ReadOnly Property price_blue_down_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_blue_down_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_blue_left_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_blue_left_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_blue_right_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_blue_right_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_blue_up_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_blue_up_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    ''' <summary>
    ''' The property name and the key string are kept identical in this class. That lets a
    ''' maintainer find the resource entry by searching for the property name, as long as both are
    ''' edited together.
    ''' </summary>
    Public Shared ReadOnly Property price_camera_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_camera_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    ''' <summary>
    ''' Keys in this section are lowercase with a price_ prefix, while the toolbar section uses
    ''' PascalCase PriceTier_ keys whose words sometimes differ, for example check here against
    ''' Green_Check there. A key in one set therefore cannot be built from a key in the other just
    ''' by changing the size suffix.
    ''' </summary>
    Public Shared ReadOnly Property price_check_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_check_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_copy_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_copy_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_cut_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_cut_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_data_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_data_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_delete_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_delete_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    ''' <summary>
    ''' This key spells disk, and the 24 set has a key spelled Disc. Because matching is exact, each
    ''' literal must equal its own entry's name, or the getter returns Nothing.
    ''' </summary>
    Public Shared ReadOnly Property price_disk_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_disk_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    ''' <summary>
    ''' price_down and price_blue_down are separate keys. If the plain entry is missing, this getter
    ''' returns Nothing; it does not fall back to the blue image.
    ''' </summary>
    Public Shared ReadOnly Property price_down_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_down_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_edit_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_edit_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_filter_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_filter_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_key_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_key_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_locked_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_locked_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    ''' <summary>
    ''' price_multi and price_multidb are distinct keys. GetObject does no prefix matching, so this
    ''' lookup never returns the multidb entry, even though one name begins with the other.
    ''' </summary>
    Public Shared ReadOnly Property price_multi_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_multi_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_multidb_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_multidb_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_redo_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_redo_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    ''' <summary>
    ''' Each getter is independent of the others, so the order of properties in this class has no
    ''' effect on which image is returned or when it is loaded.
    ''' </summary>
    Public Shared ReadOnly Property price_refresh_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_refresh_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_right_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_right_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_save_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_save_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_search_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_search_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_settings_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_settings_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    ''' <summary>
    ''' The eight shield getters are grouped only by naming. Each still performs its own lookup, so
    ''' adding another shield image takes both a new resource entry and a new getter whose literal
    ''' matches that entry.
    ''' </summary>
    Public Shared ReadOnly Property price_shield_apply_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_shield_apply_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_shield_blue_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_shield_blue_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_shield_delete_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_shield_delete_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_shield_green_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_shield_green_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_shield_help_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_shield_help_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_shield_red_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_shield_red_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    ''' <summary>
    ''' This key ends in warn, while the toolbar set's shield key ends in Warning. Changing either
    ''' literal without renaming its resource entry makes that getter return Nothing and gives no
    ''' error.
    ''' </summary>
    Public Shared ReadOnly Property price_shield_warn_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_shield_warn_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_shield_yellow_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_shield_yellow_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_undo_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_undo_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    ''' <summary>
    ''' This key is unlock, while the toolbar set uses Unlocked, so the two literals must be kept as
    ''' they are written.
    ''' </summary>
    Public Shared ReadOnly Property price_unlock_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_unlock_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_up_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("price_up_48x48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property price_world_48x48() As System.Drawing.Bitmap
        Get
            ' This is the last getter of the 48-suffixed set. The size appears only in the key;
            ' the code does not check the pixel dimensions of the bitmap it returns.
            Return CType(m_InnerResourceManager.GetObject("price_world_48x48"), System.Drawing.Bitmap)
        End Get
    End Property


    '******************************
    'Sign Ups
    '******************************
    Public Shared ReadOnly Property sign_dollar_48() As System.Drawing.Bitmap
        Get
            ' The three sign_dollar getters read a separate entry for each size suffix. No scaling
            ' happens here: each bitmap has whatever dimensions were stored, so supporting a new
            ' size takes a new resource entry and a new getter.
            Return CType(m_InnerResourceManager.GetObject("sign_dollar_48"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property sign_dollar_24() As System.Drawing.Bitmap
        Get
            ' This key differs from its neighbours only in the numeric suffix, so an edit to one
            ' of these literals must not be copied blindly to the others.
            Return CType(m_InnerResourceManager.GetObject("sign_dollar_24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property sign_dollar_16() As System.Drawing.Bitmap
        Get
            ' This is the smallest-named dollar sign key. Like the other two, it returns Nothing
            ' if its entry is absent from every culture the manager checks.
            Return CType(m_InnerResourceManager.GetObject("sign_dollar_16"), System.Drawing.Bitmap)
        End Get
    End Property

    '******************************
    'TOOLBAR 24x24 IMAGES
    '******************************
    Public Shared ReadOnly Property PriceTier_24x24() As System.Drawing.Bitmap
        Get
            ' Toolbar keys use PascalCase segments. IgnoreCase is never set on the manager, so
            ' matching stays case-sensitive, and a key written in a different case would not be
            ' found.
            Return CType(m_InnerResourceManager.GetObject("PriceTier_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Blue_Down_24x24() As System.Drawing.Bitmap
        Get
            ' Like the 48 set, the toolbar set has separate blue arrow keys. Each arrow direction
            ' is its own entry, and none of them is derived from another by rotating an image.
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Blue_Down_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Blue_Left_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Blue_Left_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Blue_Right_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Blue_Right_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Blue_Up_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Blue_Up_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Camera_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Camera_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Copy_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Copy_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Cut_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Cut_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Data_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Data_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Disc_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Disc_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Filter_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Filter_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    ''' <summary>
    ''' Toolbar keys such as this one carry a colour word that the matching 48-suffixed key lacks,
    ''' so a caller switching between sizes must pick the property by meaning rather than by string
    ''' pattern.
    ''' </summary>
    Public Shared ReadOnly Property PriceTier_Green_Add_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Green_Add_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Green_Check_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Green_Check_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Green_Down_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Green_Down_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Green_Right_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Green_Right_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Green_Up_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Green_Up_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Key_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Key_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Locked_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Locked_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    ''' <summary>
    ''' MultiData and Multiple are distinct keys, read independently; neither lookup falls back to
    ''' the other.
    ''' </summary>
    Public Shared ReadOnly Property PriceTier_MultiData_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_MultiData_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Multiple_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Multiple_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    ''' <summary>
    ''' The key is Pen, a word that does not appear among the 48-suffixed keys, so no direct key
    ''' correspondence exists between the sets for this image.
    ''' </summary>
    Public Shared ReadOnly Property PriceTier_Pen_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Pen_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Red_Delete_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Red_Delete_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Redo_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Redo_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Refresh_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Refresh_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Save_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Save_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Search_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Search_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Settings_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Settings_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    ''' <summary>
    ''' The toolbar shield getters mirror the block in the 48 set by name only. Each one depends
    ''' solely on its own literal and on the shared manager.
    ''' </summary>
    Public Shared ReadOnly Property PriceTier_Shield_Apply_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Shield_Apply_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Shield_Blue_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Shield_Blue_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Shield_Delete_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Shield_Delete_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Shield_Green_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Shield_Green_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Shield_Help_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Shield_Help_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Shield_Red_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Shield_Red_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Shield_Warning_24x24() As System.Drawing.Bitmap
        Get
            ' Warning is spelled out here, while the 48 set uses warn, so the two literals must
            ' stay as written.
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Shield_Warning_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Shield_Yellow_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Shield_Yellow_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Undo_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Undo_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_Unlocked_24x24() As System.Drawing.Bitmap
        Get
            ' Unlocked here corresponds in spelling to no 48-suffixed key, since that set uses
            ' unlock. Each literal must match its own entry.
            Return CType(m_InnerResourceManager.GetObject("PriceTier_Unlocked_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTier_World_24x24() As System.Drawing.Bitmap
        Get
            ' This is the last getter in the class. Nothing in the class enumerates the resource
            ' set, so a new toolbar image is reachable only after both its resource entry and a
            ' matching getter are added.
            Return CType(m_InnerResourceManager.GetObject("PriceTier_World_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

End Class
End Namespace
