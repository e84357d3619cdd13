Option Strict On
Option Explicit On

''' <summary>
''' Red push-button icons (48x48), plain and with an action overlay. Like Shields, this class sits directly in the Resources namespace and reads the shared
''' resource set.
''' </summary>
Public Class ButtonRed

    ''' <summary>
    ''' One shared manager per class; it loads the resource set lazily on the first lookup, not when
    ''' the class is initialised.
    ''' </summary>
    Private Shared m_InnerResourceManager As New Global.System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(ButtonRed).Assembly)

    ''' <summary>
    ''' A missing key gives Nothing, so callers that draw the result must handle Nothing.
    ''' </summary>
    Public Shared ReadOnly Property Button_Red_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Red_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Button_Red_Blue_Right_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Red_Blue_Right_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Button_Red_Green_Add_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Red_Green_Add_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Button_Red_Green_Check_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Red_Green_Check_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' Same overlay key pattern as the green set, with Red as the button colour.
    ''' </summary>
    Public Shared ReadOnly Property Button_Red_Green_Right_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Red_Green_Right_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Button_Red_Red_Delete_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Red_Red_Delete_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    Public Shared ReadOnly Property Button_Red_Search_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Red_Search_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    ''' The lookup uses the current UI culture, falling back to the neutral resources when no
    ''' satellite entry exists.
    ''' </summary>
    Public Shared ReadOnly Property Button_Red_Settings_48x48() As System.Drawing.Bitmap
        Get
            Return CType(m_InnerResourceManager.GetObject("Button_Red_Settings_48x48"), System.Drawing.Bitmap)
        End Get
    End Property

End Class
