' Supplies 48x48 shift bitmaps, plus one 16x16 image, by reading each key from the embedded
' resource file shared with the other resource classes and casting the result to Bitmap. One
' ResourceManager per class is created when the class is first used and then reused by every
' getter. Each property read calls GetObject again, and the class keeps no field per image.
' Missing keys give Nothing; a non-Bitmap entry throws InvalidCastException at the CType. All
' members are Shared, so callers read Shifts.Images properties without constructing anything.
Option Strict On
Option Explicit On 

Imports System.Resources
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Image

Namespace Shifts
''' <summary>
''' Shares its short name with Screens.Images. The Shifts namespace keeps the two apart, so code
''' importing both must qualify which one it means.
''' </summary>
Public Class Images


    ''' <summary>
    ''' Uses the same base name and assembly as every other resource class here, so all of them read
    ''' one resource file. Adding an image means adding the entry there and a getter here with an
    ''' identical key.
    ''' </summary>
    Private Shared m_InnerResourceManager As New ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Images).Assembly)

    ''' <summary>
    ''' Keys in this class are lower case, and ResourceManager matches names case-sensitively by
    ''' default, so time_Add_48x48 would not find this entry.
    ''' </summary>
    Public Shared ReadOnly Property time_add_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_add_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' The four blue keys cover all four directions: down, left, right and up.
    ''' </summary>
    Public Shared ReadOnly Property time_blue_down_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_blue_down_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_blue_left_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_blue_left_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_blue_right_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_blue_right_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_blue_up_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_blue_up_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Returns the object GetObject found under the current UI culture, falling back to the neutral
    ''' resources when no culture-specific entry exists.
    ''' </summary>
    Public Shared ReadOnly Property time_camera_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_camera_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_check_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_check_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_copy_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_copy_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_cut_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_cut_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_data_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_data_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' time_delete_48x48 and time_shield_delete_48x48 are distinct keys, so replacing one image
    ''' leaves the other unchanged.
    ''' </summary>
    Public Shared ReadOnly Property time_delete_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_delete_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' The key is time_disk_48x48, unlike Screen_Disc in Screens.Images; use the key exactly as
    ''' written.
    ''' </summary>
    Public Shared ReadOnly Property time_disk_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_disk_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' The plain direction keys (down, right and up) sit apart from the blue set, and no plain left
    ''' key is read here.
    ''' </summary>
    Public Shared ReadOnly Property time_down_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_down_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_edit_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_edit_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_filter_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_filter_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_key_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_key_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_locked_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_locked_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' time_multi and time_multidb are separate keys, so each needs its own resource entry.
    ''' </summary>
    Public Shared ReadOnly Property time_multi_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_multi_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_multidb_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_multidb_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_redo_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_redo_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_refresh_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_refresh_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_right_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_right_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_save_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_save_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_search_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_search_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_settings_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_settings_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' The shield keys run apply, blue, delete, green, help, red, warn and yellow. Each is a
    ''' separate lookup with no shared state beyond the ResourceManager.
    ''' </summary>
    Public Shared ReadOnly Property time_shield_apply_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_shield_apply_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_shield_blue_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_shield_blue_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_shield_delete_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_shield_delete_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_shield_green_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_shield_green_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_shield_help_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_shield_help_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_shield_red_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_shield_red_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' This key uses warn, while Screens.Images uses Warning, and the spelling must match each
    ''' resource entry.
    ''' </summary>
    Public Shared ReadOnly Property time_shield_warn_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_shield_warn_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_shield_yellow_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_shield_yellow_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_undo_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_undo_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_unlocked_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_unlocked_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property time_up_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_up_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing instead of throwing when the key is absent, so a PictureBox or button
    ''' assigned this value simply shows no image.
    ''' </summary>
    Public Shared ReadOnly Property time_world_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_world_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' This is the generic image at 48x48 with no action suffix; time_16x16 below is the only
    ''' getter at another size.
    ''' </summary>
    Public Shared ReadOnly Property time_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' This is the only key in this class that does not end in 48x48.
    ''' </summary>
    Public Shared ReadOnly Property time_16x16() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("time_16x16"), System.Drawing.Bitmap)
        End Get
    End Property


End Class
End Namespace
