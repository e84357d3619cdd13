Option Strict On
Option Explicit On

''' <summary>
''' Green push-button icons (48x48), plain and with an action overlay. Like Shields, this class sits directly in the Resources namespace and reads the shared
''' resource set.
''' </summary>
Public Class ButtonGreen

    ''' <summary>
    ''' Same base name as the other button classes, so all of them read one resource set from this
    ''' assembly.
    ''' </summary>
    Private Shared m_InnerResourceManager As New Global.System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(ButtonGreen).Assembly)

    ''' <summary>
    ''' Returns Nothing if no entry with this key exists, and throws if the entry is not a Bitmap.
    ''' </summary>
    Public Shared ReadOnly Property Button_Green_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Green_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Button_Green_Blue_Right_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Green_Blue_Right_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Button_Green_Green_Add_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Green_Green_Add_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Button_Green_Green_Check_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Green_Green_Check_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Green_Right exists for the green and red buttons but has no blue counterpart.
    ''' </summary>
    Public Shared ReadOnly Property Button_Green_Green_Right_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Green_Green_Right_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Keys read as button colour, overlay colour, action and size, and must match the stored entry
    ''' name exactly.
    ''' </summary>
    Public Shared ReadOnly Property Button_Green_Red_Delete_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Green_Red_Delete_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Button_Green_Search_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Green_Search_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Button_Green_Settings_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Green_Settings_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

End Class
