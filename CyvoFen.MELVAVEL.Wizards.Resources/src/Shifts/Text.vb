' Serves seven shift-tier strings from the embedded resource file. The SelectAction,
' EnterShiftLevels and EnterPriceLevels keys each have both a help-link text and a help text,
' while the create action has a help text only. Each getter is an independent lookup by exact key
' through one shared ResourceManager and returns Nothing when the key is absent.
Option Strict On
Option Explicit On 

Imports System.Resources
Imports System.Windows.Forms
Imports System.Drawing.Image

Namespace Shifts
Public Class Text

    Private Shared m_InnerResourceManager As New ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Text).Assembly)

    ''' <summary>
    ''' Link text and help text are two separate entries, so a caller needing both makes two
    ''' lookups, and either may be missing on its own.
    ''' </summary>
    Public Shared ReadOnly Property ShiftTierSelectAction_HelpLinkText() As String
        Get
            Return CStr(m_InnerResourceManager.GetObject("ShiftTierSelectAction_HelpLinkText"))
        End Get
    End Property

    Public Shared ReadOnly Property ShiftTierSelectAction_HelpText() As String
        Get
            Return CStr(m_InnerResourceManager.GetObject("ShiftTierSelectAction_HelpText"))
        End Get
    End Property

    Public Shared ReadOnly Property ShiftTierEnterShiftLevels_HelpLinkText() As String
        Get
            Return CStr(m_InnerResourceManager.GetObject("ShiftTierEnterShiftLevels_HelpLinkText"))
        End Get
    End Property

    Public Shared ReadOnly Property ShiftTierEnterShiftLevels_HelpText() As String
        Get
            Return CStr(m_InnerResourceManager.GetObject("ShiftTierEnterShiftLevels_HelpText"))
        End Get
    End Property

    Public Shared ReadOnly Property ShiftTierEnterPriceLevels_HelpLinkText() As String
        Get
            Return CStr(m_InnerResourceManager.GetObject("ShiftTierEnterPriceLevels_HelpLinkText"))
        End Get
    End Property

    Public Shared ReadOnly Property ShiftTierEnterPriceLevels_HelpText() As String
        Get
            Return CStr(m_InnerResourceManager.GetObject("ShiftTierEnterPriceLevels_HelpText"))
        End Get
    End Property

    ''' <summary>
    ''' No HelpLinkText key exists for the create action; only its help text is exposed.
    ''' </summary>
    Public Shared ReadOnly Property ShiftTierSelectCreateAction_HelpText() As String
        Get
            Return CStr(m_InnerResourceManager.GetObject("ShiftTierSelectCreateAction_HelpText"))
        End Get
    End Property

End Class
End Namespace
