' Serves three screen help strings by key from the same embedded resource file that the other
' resource classes read. Each getter does a fresh lookup under the current UI culture and returns
' Nothing for an absent key.
Option Strict On
Option Explicit On 

Imports System.Resources
Imports System.Windows.Forms
Imports System.Drawing.Image

Namespace Screens
Public Class Text

    ''' <summary>
    ''' This manager is separate from the one in ScreenTier.Text but uses the same base name and
    ''' assembly.
    ''' </summary>
    Private Shared m_InnerResourceManager As New ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Text).Assembly)

    Public Shared ReadOnly Property ScreenSelectAction_HelpText() As String
        Get
            Return CStr(m_InnerResourceManager.GetObject("ScreenSelectAction_HelpText"))
        End Get
    End Property

    Public Shared ReadOnly Property ScreenSelectType_HelpText() As String
        Get
            Return CStr(m_InnerResourceManager.GetObject("ScreenSelectType_HelpText"))
        End Get
    End Property

    Public Shared ReadOnly Property ScreenSelectCreateAction_HelpText() As String
        Get
            Return CStr(m_InnerResourceManager.GetObject("ScreenSelectCreateAction_HelpText"))
        End Get
    End Property

End Class
End Namespace
