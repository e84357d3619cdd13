Option Strict On
Option Explicit On

''' <summary>
''' Blue push-button icons (48x48), plain and with an action overlay. Like Shields, this class sits directly in the Resources namespace and reads the shared
''' resource set.
''' </summary>
Public Class ButtonBlue

    ''' <summary>
    ''' Shared, so one manager serves every property of this class. The base name points at the
    ''' Resources set compiled into this class's assembly, and GetObject picks the culture from the
    ''' current UI culture.
    ''' </summary>
    Private Shared m_InnerResourceManager As New Global.System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(ButtonBlue).Assembly)

    ''' <summary>
    ''' GetObject returns Nothing for a missing key, so a misspelt name gives Nothing rather than an
    ''' error. A resource that is not a Bitmap makes CType throw.
    ''' </summary>
    Public Shared ReadOnly Property Button_Blue_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Blue_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' The key string must match the entry name exactly; the manager's lookup is case-sensitive by
    ''' default.
    ''' </summary>
    Public Shared ReadOnly Property Button_Blue_Blue_Right_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Blue_Blue_Right_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Button_Blue_Filter_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Blue_Filter_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Every read performs a fresh lookup; this class keeps no copy of the bitmap.
    ''' </summary>
    Public Shared ReadOnly Property Button_Blue_Green_Add_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Blue_Green_Add_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Button_Blue_Green_Check_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Blue_Green_Check_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Button_Blue_Red_Delete_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Blue_Red_Delete_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Button_Blue_Search_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Blue_Search_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Button_Blue_Settings_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Blue_Settings_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Filter and Unlocked overlays appear only in the blue set among the three button colours.
    ''' </summary>
    Public Shared ReadOnly Property Button_Blue_Unlocked_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Blue_Unlocked_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

End Class
