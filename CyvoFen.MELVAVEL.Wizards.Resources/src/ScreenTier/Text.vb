' Serves two screen-tier help strings, each fetched by its exact key from the embedded resource
' file through a shared ResourceManager. A missing entry comes back as Nothing, because CStr
' passes Nothing through.
Option Strict On
Option Explicit On 

Imports System.Resources
Imports System.Windows.Forms
Imports System.Drawing.Image

Namespace ScreenTier
Public Class Text

    ''' <summary>
    ''' Built once, when the class is first touched, and reused by both getters.
    ''' </summary>
    Private Shared m_InnerResourceManager As New ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Text).Assembly)

    Public Shared ReadOnly Property ScreenTierSelectAction_HelpText() As String
        Get
            Return CStr(m_InnerResourceManager.GetObject("ScreenTierSelectAction_HelpText"))
        End Get
    End Property

    Public Shared ReadOnly Property ScreenTierSelectCreateAction_HelpText() As String
        Get
            Return CStr(m_InnerResourceManager.GetObject("ScreenTierSelectCreateAction_HelpText"))
        End Get
    End Property

End Class
End Namespace
