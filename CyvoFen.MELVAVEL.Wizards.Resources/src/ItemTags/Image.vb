Option Strict On
Option Explicit On

Namespace ItemTags
    ''' <summary>
    ''' Item tag icons, read from the shared resource set like Languages.Image.
    ''' </summary>
    Public Class Image

        ''' <summary>
        ''' GetType(Image) here resolves to this ItemTags.Image class, whose assembly holds the
        ''' shared Resources set.
        ''' </summary>
        Private Shared m_InnerResourceManager As New Global.System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Image).Assembly)

        ''' <summary>
        ''' The only 24x24 entry in this class; the rest are 48x48.
        ''' </summary>
        Public Shared ReadOnly Property itemtag_24x24() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("itemtag_24x24"), System.Drawing.Bitmap)
            End Get
        End Property

        ''' <summary>
        ''' GetObject returns Nothing for a missing key, and CType then passes Nothing through.
        ''' </summary>
        Public Shared ReadOnly Property itemtag_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("itemtag_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property itemtag_apply_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("itemtag_apply_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property itemtag_delete_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("itemtag_delete_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Public Shared ReadOnly Property itemtag_settings_48x48() As System.Drawing.Bitmap
            Get
                Return CType(m_InnerResourceManager.GetObject("itemtag_settings_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

    End Class
End Namespace
