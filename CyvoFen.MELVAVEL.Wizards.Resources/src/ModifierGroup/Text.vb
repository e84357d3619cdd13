' Exposes two help-text strings as shared read-only properties, each fetched by its own key from
' one ResourceManager over this assembly's embedded resources.
Option Strict On
Option Explicit On

Namespace ModifierGroup
Public Class Text
    Private Shared m_InnerResourceManager As New Global.System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Text).Assembly)

    Public Shared ReadOnly Property ModifierGroupSelectAction_HelpText() As String
        Get
            ' GetObject uses the current UI culture, and a key it cannot find yields Nothing.
            Return CType(m_InnerResourceManager.GetObject("ModifierGroupSelectAction_HelpText"), String)
        End Get
    End Property

    Public Shared ReadOnly Property ModifierGroupSelectCreateAction_HelpText() As String
        Get
            Return CType(m_InnerResourceManager.GetObject("ModifierGroupSelectCreateAction_HelpText"), String)
        End Get
    End Property

End Class
End Namespace
