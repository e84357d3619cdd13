' Exposes bitmaps under tax_ and calculator_ keys as shared read-only properties, each looking up
' its literal key with the same base name as the site classes and casting the result to Bitmap.
' One ResourceManager, built by the shared constructor on first access and stored in a shared
' field, serves every getter. The tax_ keys match the 48 pixel site keys word for word apart from
' the prefix. The two calculator keys, at 48 and 16 pixels, follow a separate naming scheme.
Imports System.Drawing

Namespace Taxes
    Public Class Images
        ''' <summary>
        ''' Because the tax_ and sites_ sets differ only by prefix, swapping the prefix of a 48
        ''' pixel site key gives a key that exists here; for example, sites_shield_red_48x48 becomes
        ''' tax_shield_red_48x48. None of the 24 pixel site keys has a tax counterpart.
        ''' </summary>
        Public Shared ReadOnly Property tax_add_48x48() As Bitmap
            Get
                ' An absent key yields Nothing, an entry of another type makes CType throw
                ' InvalidCastException, and the current UI culture decides which localized bitmap
                ' is returned.
                Return CType(m_InnerResourceManager.GetObject("tax_add_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_blue_down_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_blue_down_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_blue_left_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_blue_left_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_blue_right_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_blue_right_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_blue_up_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_blue_up_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_camera_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_camera_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_check_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_check_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_copy_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_copy_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_cut_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_cut_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_data_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_data_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_delete_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_delete_48x48"), Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' This family also spells it disk, so lookups written against the 48 pixel site keys carry
        ''' over once the prefix is changed.
        ''' </summary>
        Public Shared ReadOnly Property tax_disk_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_disk_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_down_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_down_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_edit_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_edit_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_filter_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_filter_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_key_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_key_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_locked_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_locked_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_multi_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_multi_48x48"), Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' multi and multidb stay separate keys here, as they are in the site set.
        ''' </summary>
        Public Shared ReadOnly Property tax_multidb_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_multidb_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_redo_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_redo_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_refresh_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_refresh_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_right_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_right_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_save_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_save_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_search_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_search_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_settings_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_settings_48x48"), Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' Eight shield variants follow, matching the 48 pixel site shield keys one for one,
        ''' including the short form warn.
        ''' </summary>
        Public Shared ReadOnly Property tax_shield_apply_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_shield_apply_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_shield_blue_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_shield_blue_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_shield_delete_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_shield_delete_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_shield_green_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_shield_green_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_shield_help_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_shield_help_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_shield_red_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_shield_red_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_shield_warn_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_shield_warn_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_shield_yellow_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_shield_yellow_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_undo_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_undo_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_unlocked_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_unlocked_48x48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property tax_up_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_up_48x48"), Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' tax_world_48x48 ends the prefixed set, and the calculator keys after it are looked up
        ''' exactly as written, lowercase included.
        ''' </summary>
        Public Shared ReadOnly Property tax_world_48x48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("tax_world_48x48"), Bitmap)
            End Get
        End Property
        ''' <summary>
        ''' calculator_48 and calculator_16 drop the tax_ prefix and use a single size number. 16 is
        ''' the only size below 24 in either image class, so it has no counterpart among the site
        ''' bitmaps.
        ''' </summary>
        Public Shared ReadOnly Property calculator_48() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("calculator_48"), Bitmap)
            End Get
        End Property
        Public Shared ReadOnly Property calculator_16() As Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("calculator_16"), Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' Shared by all getters and replaced by the shared constructor before any getter runs, so
        ''' the Nothing initializer is never read.
        ''' </summary>
        Private Shared m_InnerResourceManager As System.Resources.ResourceManager = Nothing

        ''' <summary>
        ''' Runs once per application domain on the first use of a shared member. An exception here
        ''' leaves the class unusable, and every later access raises TypeInitializationException.
        ''' </summary>
        Shared Sub New()
            ' GetType(Images) binds to the Images class in this namespace, not the site one. Both
            ' sit in the same project, so the base name and the embedding assembly are the same,
            ' and a wrong base name only shows up on the first GetObject call.
            m_InnerResourceManager = New System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Images).Assembly)
        End Sub
    End Class
End Namespace
