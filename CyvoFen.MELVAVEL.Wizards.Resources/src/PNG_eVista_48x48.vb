' Exposes a fixed set of bitmaps, stored as entries in an embedded resource set, through shared
' read-only properties, so callers name an image as a member instead of passing a string. The
' shared constructor builds one ResourceManager over the resource set with base name
' "CyvoFen.MELVAVEL.Wizards.Resources.Resources" in the assembly that contains this class, and
' stores it in a shared field. Every getter passes a literal key to that manager's GetObject and
' casts the result to Bitmap with DirectCast. The class keeps no results, so each read of a
' property performs a new lookup through the manager.
Imports System.Drawing
Imports System.Resources

Public Class PNG_eVista_48x48

    ''' <summary>
    ''' Read by every getter below and assigned once in the shared constructor. The Nothing
    ''' initializer runs first, as part of shared initialization, and is replaced inside Shared Sub
    ''' New. The runtime finishes that constructor before the first access to any shared member, so
    ''' no getter can see Nothing here. Nothing in this class assigns the field after that. It is
    ''' private, so callers cannot enumerate the keys; only the entries named by the properties
    ''' below are reachable through this class.
    ''' </summary>
    Private Shared m_InnerResourceManager As ResourceManager = Nothing

    ''' <summary>
    ''' Every property follows this template: the property name and the key string are the same
    ''' text. Lookup is case-sensitive because the manager's IgnoreCase is left at its default of
    ''' False, so renaming either the property's key or the resource entry without the other stops
    ''' the getter from finding its entry. A new image is exposed by copying this block and using
    ''' the exact key under which the entry is stored.
    ''' </summary>
    Public Shared ReadOnly Property add_48x48() As Bitmap
        Get
            ' GetObject without a culture argument uses the calling thread's CurrentUICulture and
            ' walks the fallback chain, for example de-AT, then de, then the neutral resources in
            ' this assembly, and returns the first entry it finds. If no entry named add_48x48
            ' exists at any step, GetObject returns Nothing and DirectCast passes Nothing through
            ' unchanged. If the entry exists but holds an object that is not a Bitmap, DirectCast
            ' throws InvalidCastException.
            Return DirectCast(m_InnerResourceManager.GetObject("add_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property applications_48x48() As Bitmap
        Get
            ' If no resource set can be found for the base name at all, neither localized nor
            ' neutral, GetObject throws MissingManifestResourceException instead of returning
            ' Nothing. That exception then comes from whichever getter is read first, this one
            ' included, because no getter catches anything.
            Return DirectCast(m_InnerResourceManager.GetObject("applications_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property applications_add_48x48() As Bitmap
        Get
            ' Each key in the applications_ group is looked up on its own. An entry missing from
            ' the resource set affects only the property that names it, and the other properties
            ' in the group still return their bitmaps.
            Return DirectCast(m_InnerResourceManager.GetObject("applications_add_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property applications_apply_48x48() As Bitmap
        Get
            ' Reading the same property twice calls GetObject twice. The class neither caches nor
            ' compares the returned objects, so a caller that needs one object across several uses
            ' should keep its own reference to the first result.
            Return DirectCast(m_InnerResourceManager.GetObject("applications_apply_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property applications_delete_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("applications_delete_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property applications_go_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("applications_go_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property apply_48x48() As Bitmap
        Get
            ' Keys are plain string literals, so nothing at compile time checks that an entry
            ' named apply_48x48 exists. A missing entry appears only at run time: the getter
            ' returns Nothing, and a caller that then reads a member such as Width throws
            ' NullReferenceException.
            Return DirectCast(m_InnerResourceManager.GetObject("apply_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property app_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("app_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property app_edit_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("app_edit_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property app_exec_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("app_exec_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property app_web_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("app_web_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property ball_blue_48x48() As Bitmap
        Get
            ' ball_blue_48x48, ball_green_48x48 and ball_red_48x48 are three distinct keys, each
            ' resolved separately through the same manager and culture fallback; nothing in this
            ' class relates one of them to another.
            Return DirectCast(m_InnerResourceManager.GetObject("ball_blue_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property ball_green_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("ball_green_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property ball_red_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("ball_red_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property bt_add_48x48() As Bitmap
        Get
            ' The bt_ prefix is part of the key text. bt_add_48x48 and add_48x48 are therefore two
            ' separate entries, resolved by two separate lookups, and neither getter falls back to
            ' the other's entry when its own is missing.
            Return DirectCast(m_InnerResourceManager.GetObject("bt_add_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property bt_apply_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("bt_apply_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property bt_backward_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("bt_backward_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property bt_delete_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("bt_delete_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property bt_eject_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("bt_eject_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property bt_forward_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("bt_forward_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property bt_pause_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("bt_pause_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property bt_play_48x48() As Bitmap
        Get
            ' The return type is Bitmap, which derives from Image, so a result can be assigned
            ' directly wherever an Image is expected without a further cast.
            Return DirectCast(m_InnerResourceManager.GetObject("bt_play_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property bt_skip_backward_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("bt_skip_backward_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property bt_skip_forward_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("bt_skip_forward_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property bt_stop_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("bt_stop_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property calculator_48x48() As Bitmap
        Get
            ' Only the entry for the current UI culture chain is consulted. If the thread's
            ' CurrentUICulture changes between two reads and a matching satellite assembly holds
            ' its own calculator_48x48 entry, the two reads can return different images.
            Return DirectCast(m_InnerResourceManager.GetObject("calculator_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property calculator_delete_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("calculator_delete_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property calcultor_add_48x48() As Bitmap
        Get
            ' The key here matches the property name character for character, as in every getter,
            ' so both must change together. An entry stored under any other spelling is not found
            ' by this getter.
            Return DirectCast(m_InnerResourceManager.GetObject("calcultor_add_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property calendar_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("calendar_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property cart_add_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("cart_add_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property cart_apply_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("cart_apply_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property cart_delete_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("cart_delete_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property cart_down_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("cart_down_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property cart_up_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("cart_up_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property cd_add_48x48() As Bitmap
        Get
            ' Properties are ReadOnly and Shared, with no setter, so a caller cannot swap the
            ' image behind cd_add_48x48 through this class; changing it means changing the
            ' resource entry itself.
            Return DirectCast(m_InnerResourceManager.GetObject("cd_add_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property cd_apply_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("cd_apply_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property cd_delete_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("cd_delete_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property cd_down_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("cd_down_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property chart_48x48() As Bitmap
        Get
            ' Exceptions from GetObject, such as MissingManifestResourceException, and from
            ' DirectCast, such as InvalidCastException, pass straight to the caller, because this
            ' getter has no Try block. Nothing here turns a failure into Nothing.
            Return DirectCast(m_InnerResourceManager.GetObject("chart_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property chart_add_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("chart_add_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property chart_apply_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("chart_apply_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property chart_delete_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("chart_delete_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property computer_48x48() As Bitmap
        Get
            ' The base name and the assembly are fixed in the shared constructor, so
            ' computer_48x48 and every other key are looked up only in that one resource set and
            ' its culture satellites, never in the calling assembly's own resources.
            Return DirectCast(m_InnerResourceManager.GetObject("computer_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property computer_applications_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("computer_applications_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property computer_group_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("computer_group_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property computer_off_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("computer_off_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property computer_on_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("computer_on_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property contact_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("contact_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property contact_add_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("contact_add_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property contact_apply_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("contact_apply_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property contact_delete_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("contact_delete_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property contact_edit_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("contact_edit_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property data_48x48() As Bitmap
        Get
            ' Calling this getter inside a loop, for example once per row in a list of 100 rows,
            ' performs 100 lookups through the manager. A caller can read it once before the loop
            ' and reuse the result.
            Return DirectCast(m_InnerResourceManager.GetObject("data_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property data_applications_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("data_applications_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property data_apply_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("data_apply_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property data_backup_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("data_backup_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property data_delete_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("data_delete_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property data_down_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("data_down_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property data_key_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("data_key_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property data_last_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("data_last_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property data_new_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("data_new_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property data_next_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("data_next_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property data_up_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("data_up_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property delete_48x48() As Bitmap
        Get
            ' The class does not check the returned bitmap's size. Whatever dimensions the stored
            ' entry has are what delete_48x48 returns; the _48x48 suffix is only part of the key
            ' text.
            Return DirectCast(m_InnerResourceManager.GetObject("delete_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property diagnostic_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("diagnostic_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property diagnostic_exec_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("diagnostic_exec_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property down_48x48() As Bitmap
        Get
            ' down_48x48 and down_green_48x48 differ only by the inserted "_green" segment. Each
            ' is its own key; a missing green entry does not make the getter return the plain one.
            Return DirectCast(m_InnerResourceManager.GetObject("down_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property down_green_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("down_green_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property edit_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("edit_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property email_apply_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("email_apply_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property email_delete_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("email_delete_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property email_edit_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("email_edit_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property email_new_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("email_new_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property email_send_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("email_send_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property favorits_48x48() As Bitmap
        Get
            ' The favorits_ group uses that prefix in both the property names and the keys, so the
            ' three getters here find only entries whose names begin with exactly that text.
            Return DirectCast(m_InnerResourceManager.GetObject("favorits_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property favorits_add_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("favorits_add_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property favorits_delete_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("favorits_delete_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property files_48x48() As Bitmap
        Get
            ' files_48x48 and the file_ group that follows are separate keys. The extra "s" makes
            ' files_48x48 a different entry from every file_ key, and the class performs no
            ' matching by prefix.
            Return DirectCast(m_InnerResourceManager.GetObject("files_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property file_add_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("file_add_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property file_apply_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("file_apply_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property file_delete_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("file_delete_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property file_down_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("file_down_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property file_edit_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("file_edit_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property file_exec_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("file_exec_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property file_go_green_48x48() As Bitmap
        Get
            ' file_go_green_48x48 is resolved by an exact match on the whole string. Prefix and
            ' suffix segments carry no meaning to the lookup; only the full key counts.
            Return DirectCast(m_InnerResourceManager.GetObject("file_go_green_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property file_left_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("file_left_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property file_right_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("file_right_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property file_search_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("file_search_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property file_up_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("file_up_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property file_web_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("file_web_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property find_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("find_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property folder_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("folder_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property folder_add_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("folder_add_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property folder_apply_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("folder_apply_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property folder_delete_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("folder_delete_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property folder_down_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("folder_down_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property folder_edit_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("folder_edit_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property folder_exec_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("folder_exec_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property folder_next_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("folder_next_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property folder_picture_48x48() As Bitmap
        Get
            ' folder_picture_48x48 and picture_48x48 name different entries. Sharing a word in the
            ' key does not link them, and each getter performs its own GetObject call.
            Return DirectCast(m_InnerResourceManager.GetObject("folder_picture_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property folder_up_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("folder_up_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property go_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("go_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property help_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("help_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property image_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("image_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property image_add_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("image_add_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property image_apply_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("image_apply_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property image_delete_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("image_delete_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property image_edit_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("image_edit_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property image_picturre_48x48() As Bitmap
        Get
            ' The key "image_picturre_48x48" is used exactly as the property spells it. An entry
            ' found under that name is returned; any differently spelled entry is not.
            Return DirectCast(m_InnerResourceManager.GetObject("image_picturre_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property info_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("info_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property key_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("key_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property key_add_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("key_add_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property key_delete_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("key_delete_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property large_icons_48x48() As Bitmap
        Get
            ' large_icons_48x48 and small_icons_48x48 come from the same resource set, and both
            ' keys end in _48x48. The class does no scaling, so each getter returns the stored
            ' bitmap at whatever size that entry has.
            Return DirectCast(m_InnerResourceManager.GetObject("large_icons_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property left_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("left_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property left_green_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("left_green_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property lock_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("lock_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property mail_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("mail_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property notes_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("notes_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property notes_edit_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("notes_edit_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property paste_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("paste_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property picture_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("picture_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property picture_add_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("picture_add_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property picture_apply_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("picture_apply_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property picture_delete_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("picture_delete_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property picture_find_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("picture_find_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property print_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("print_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property right_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("right_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property right_green_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("right_green_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property saveas2_48x48() As Bitmap
        Get
            ' saveas2_48x48 and saveas_48x48_48x48 are distinct keys. Lookup uses the full
            ' literal, so an entry named saveas_48x48 would not satisfy either getter.
            Return DirectCast(m_InnerResourceManager.GetObject("saveas2_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property saveas_48x48_48x48() As Bitmap
        Get
            ' This key contains the size segment twice, and GetObject must find an entry with
            ' exactly that doubled name. Removing one segment from the key alone would stop the
            ' getter from finding its entry.
            Return DirectCast(m_InnerResourceManager.GetObject("saveas_48x48_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property save_48x48_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("save_48x48_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property secure_apply_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("secure_apply_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property secure_at_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("secure_at_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property secure_blud_48x48() As Bitmap
        Get
            ' secure_blud_48x48 is matched literally, as with every secure_ getter. The
            ' colour-like segments in this group are only key text and select nothing by
            ' themselves.
            Return DirectCast(m_InnerResourceManager.GetObject("secure_blud_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property secure_close_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("secure_close_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property secure_green_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("secure_green_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property secure_help_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("secure_help_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property secure_red_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("secure_red_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property secure_yellow_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("secure_yellow_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property settings2_48x48() As Bitmap
        Get
            ' settings2_48x48 and settings_48x48 differ by one character before the underscore,
            ' and each resolves only its own entry.
            Return DirectCast(m_InnerResourceManager.GetObject("settings2_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property settings_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("settings_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property settings_exec_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("settings_exec_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property shopping_cart_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("shopping_cart_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property small_icons_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("small_icons_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("time_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property unlock_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("unlock_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property up_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("up_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property up_green_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("up_green_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property user_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("user_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property user_add_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("user_add_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property user_apply_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("user_apply_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property user_delete_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("user_delete_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property user_edit_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("user_edit_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property user_group_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("user_group_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property user_mail_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("user_mail_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property user_web_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("user_web_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property video_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("video_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property video_add_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("video_add_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property video_apply_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("video_apply_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property video_delete_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("video_delete_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property web_computer_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("web_computer_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property web_down_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("web_down_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property web_exec_48x48_48x48() As Bitmap
        Get
            ' Like saveas_48x48_48x48, this key and web_find_48x48_48x48 below repeat the size
            ' segment, and the literal must keep that form to match the stored entry name.
            Return DirectCast(m_InnerResourceManager.GetObject("web_exec_48x48_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property web_find_48x48_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("web_find_48x48_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property web_of_48x48() As Bitmap
        Get
            ' web_of_48x48 and web_on_48x48 differ in a single character. Each getter passes its
            ' own literal, so neither can return the other's entry.
            Return DirectCast(m_InnerResourceManager.GetObject("web_of_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property web_on_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("web_on_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property web_up_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("web_up_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property zoom_in_48x48() As Bitmap
        Get
            ' zoom_in_48x48 and zoom_out_48x48 follow the same template as every other getter: a
            ' single GetObject call, a cast to Bitmap, and no caching or error handling.
            Return DirectCast(m_InnerResourceManager.GetObject("zoom_in_48x48"), Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property zoom_out_48x48() As Bitmap
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("zoom_out_48x48"), Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Runs once, before the first access to any shared member of this class. If it throws, the
    ''' type cannot be initialized, and every later access to any property raises
    ''' TypeInitializationException. Creating the ResourceManager does not open the resource data
    ''' yet; resource sets are loaded lazily on the first GetObject call, so a missing resource file
    ''' shows up at that first lookup rather than here.
    ''' </summary>
    Shared Sub New()

        ' The base name is the manifest resource name without its ".resources" extension. Taking
        ' the assembly from GetType of this class points the manager at the assembly that contains
        ' this class, and culture satellites are located relative to it. If the embedded resource
        ' is renamed or moved to another assembly, this string or the type argument must change
        ' with it.
        m_InnerResourceManager = New ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", _
                                               GetType(CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48).Assembly)
    End Sub

End Class
