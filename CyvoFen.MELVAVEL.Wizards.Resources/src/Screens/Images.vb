Option Strict On
Option Explicit On 

Imports System.Resources
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Image

Namespace Screens
''' <summary>
''' Shared, read-only accessors over one embedded resource file, so no instance is ever created.
''' Each property returns whatever the resource manager yields for a fixed key. That key string, not
''' the property name or its summary, has to match the resource entry exactly; lookups are
''' case-sensitive.
''' </summary>
Public Class Images

    ''' <summary>
    ''' This shared manager is built once per class, the first time the class is used. The base name
    ''' must equal the manifest name of the embedded .resources file, which comes from the project's
    ''' root namespace plus the file name. If either changes without this string, every getter here
    ''' throws MissingManifestResourceException. GetType(Images).Assembly ties the lookup to the
    ''' assembly that holds this class. Screens.Text, ScreenTier.Text, Shields, Shifts.Images and
    ''' Shifts.Text open the same base name, so all their keys share one key space and each key must
    ''' be unique across every one of these classes.
    ''' </summary>
    Private Shared m_InnerResourceManager As New ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Images).Assembly)

    ''' <summary>
    ''' Generic screen icon
    ''' </summary>
    Public Shared ReadOnly Property Screen() As System.Drawing.Bitmap
        Get
            ' GetObject returns Object, and Option Strict On forces the explicit CType. The lookup
            ' uses the current UI culture and falls back to the neutral resources, so a satellite
            ' assembly can supply a different picture under the same key. A key absent from an
            ' existing resource set yields Nothing, and CType passes Nothing through, so the
            ' caller gets Nothing rather than an exception. An entry stored as anything other than
            ' a Bitmap makes CType throw InvalidCastException.
            Return CType(m_InnerResourceManager.GetObject("Screen"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Move Down Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Blue_Down() As System.Drawing.Bitmap
        Get
            ' The four Screen_Blue_* keys differ only in their direction suffix. Down, Left, Right
            ' and Up are four separate entries, and each must exist in the resource file.
            Return CType(m_InnerResourceManager.GetObject("Screen_Blue_Down"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Move Left Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Blue_Left() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Blue_Left"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Move Right Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Blue_Right() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Blue_Right"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Move Up Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Blue_Up() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Blue_Up"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Camera Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Camera() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Camera"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Copy  Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Copy() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Copy"), System.Drawing.Bitmap)
        End Get
    End Property


    ''' <summary>
    ''' Screen Cut  Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Cut() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Cut"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Data  Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Data() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Data"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Delete  Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Delete() As System.Drawing.Bitmap
        Get
            ' Screen_Delete has no _24x24 form. The only 24x24 delete key is
            ' Screen_Red_Delete_24x24, so code that picks a size by appending "_24x24" to a key
            ' gets Nothing for this icon.
            Return CType(m_InnerResourceManager.GetObject("Screen_Delete"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Disc  Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Disc() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Disc"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Filter  Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Filter() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Filter"), System.Drawing.Bitmap)
        End Get
    End Property


    ''' <summary>
    ''' Screen Green Plus Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Green_Add() As System.Drawing.Bitmap
        Get
            ' The green set in this class covers Add, Check, Down, Right and Up. There is no green
            ' Left key, unlike the blue arrows.
            Return CType(m_InnerResourceManager.GetObject("Screen_Green_Add"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Green Check Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Green_Check() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Green_Check"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Green Down Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Green_Down() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Green_Down"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Green Right Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Green_Right() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Green_Right"), System.Drawing.Bitmap)
        End Get
    End Property
    ''' <summary>
    ''' Screen Green Up Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Green_Up() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Green_Up"), System.Drawing.Bitmap)
        End Get
    End Property


    ''' <summary>
    ''' Screen Key  Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Key() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Key"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Locked  Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Locked() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Locked"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Database Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_MultiData() As System.Drawing.Bitmap
        Get
            ' The summary says Database, but the key read is "Screen_MultiData". Screen_Multiple
            ' is a separate entry.
            Return CType(m_InnerResourceManager.GetObject("Screen_MultiData"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Multiple  Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Multiple() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Multiple"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Pen  Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Pen() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Pen"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Redo Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Redo() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Redo"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Refresh Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Refresh() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Refresh"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Save Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Save() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Save"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Search Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Search() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Search"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Settings Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Settings() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Settings"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Shield Apply Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Shield_Apply() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Shield_Apply"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Shield Blue Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Shield_Blue() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Shield_Blue"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Shield Delete Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Shield_Delete() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Shield_Delete"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Shield Green Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Shield_Green() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Shield_Green"), System.Drawing.Bitmap)
        End Get
    End Property
    ''' <summary>
    ''' Screen Shield Help Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Shield_Help() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Shield_Help"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Shield Red Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Shield_Red() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Shield_Red"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Shield Warning Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Shield_Warning() As System.Drawing.Bitmap
        Get
            ' Shield warning keys here spell out "Warning"; Shifts.Images uses "warn" for its
            ' shield. Keys cannot be derived from one class's naming pattern to the other.
            Return CType(m_InnerResourceManager.GetObject("Screen_Shield_Warning"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Shield Yellow Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Shield_Yellow() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Shield_Yellow"), System.Drawing.Bitmap)
        End Get
    End Property
    ''' <summary>
    ''' Screen Undo Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Undo() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Undo"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Unlocked  Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Unlocked() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Unlocked"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen World  Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_World() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_World"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Generic screen icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_24x24() As System.Drawing.Bitmap
        Get
            ' From here on, each property repeats an earlier key with "_24x24" appended. Apart
            ' from the delete pair, the two sets match name for name. The unsuffixed keys carry no
            ' size in their name.
            Return CType(m_InnerResourceManager.GetObject("Screen_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    ''' <summary>
    ''' Screen Move Down Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Blue_Down_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Blue_Down_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Move Left Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Blue_Left_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Blue_Left_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Move Right Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Blue_Right_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Blue_Right_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Move Up Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Blue_Up_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Blue_Up_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Camera Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Camera_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Camera_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Copy  Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Copy_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Copy_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    ''' <summary>
    ''' Screen Cut  Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Cut_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Cut_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Data  Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Data_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Data_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Disc  Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Disc_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Disc_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Filter  Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Filter_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Filter_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    ''' <summary>
    ''' Screen Green Plus Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Green_Add_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Green_Add_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Green Check Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Green_Check_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Green_Check_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Green Down Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Green_Down_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Green_Down_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Green Right Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Green_Right_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Green_Right_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    ''' <summary>
    ''' Screen Green Up Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Green_Up_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Green_Up_24x24"), System.Drawing.Bitmap)
        End Get
    End Property


    ''' <summary>
    ''' Screen Key  Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Key_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Key_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Locked  Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Locked_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Locked_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Database Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_MultiData_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_MultiData_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Multiple  Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Multiple_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Multiple_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Pen  Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Pen_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Pen_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Red Delete Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Red_Delete_24x24() As System.Drawing.Bitmap
        Get
            ' This key exists only in the 24x24 set. Its unsuffixed counterpart is Screen_Delete,
            ' not Screen_Red_Delete.
            Return CType(m_InnerResourceManager.GetObject("Screen_Red_Delete_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Redo Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Redo_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Redo_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Refresh Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Refresh_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Refresh_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Save Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Save_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Save_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Search Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Search_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Search_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Settings Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Settings_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Settings_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Shield Apply Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Shield_Apply_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Shield_Apply_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Shield Blue Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Shield_Blue_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Shield_Blue_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Shield Delete Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Shield_Delete_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Shield_Delete_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Shield Green Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Shield_Green_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Shield_Green_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    ''' <summary>
    ''' Screen Shield Help Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Shield_Help_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Shield_Help_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Shield Red Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Shield_Red_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Shield_Red_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Shield Warning Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Shield_Warning_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Shield_Warning_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Shield Yellow Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Shield_Yellow_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Shield_Yellow_24x24"), System.Drawing.Bitmap)
        End Get
    End Property
    ''' <summary>
    ''' Screen Undo Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Undo_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Undo_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen Unlocked  Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_Unlocked_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_Unlocked_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Screen World  Icon
    ''' </summary>
    Public Shared ReadOnly Property Screen_World_24x24() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Screen_World_24x24"), System.Drawing.Bitmap)
        End Get
    End Property

End Class
End Namespace
