' Serves help-text strings looked up by name from this assembly's embedded resources, through one
' shared ResourceManager that the static constructor creates before either property can be read.
Imports System
Imports System.Resources
Imports System.Reflection

#Region "Text Strongly Typed Resource Wrapper"
Namespace SiteGroup

    Public Class Text

        Private Shared m_InnerResourceManager As ResourceManager = Nothing

#Region "Constants"

#End Region

#Region "Variables"
#End Region

#Region "Properties"

        ''' <summary>
        ''' Gets Help Text for CSP SiteGroupSelect Action
        ''' </summary>
        Public Shared ReadOnly Property SiteGroupSelectAction_HelpText() As String
            Get
                Return CStr(m_InnerResourceManager.GetObject("SiteGroupSelectAction_HelpText"))
            End Get
        End Property

        ''' <summary>
        ''' Gets Help Text for CSP SiteGroupSelectCreate Action
        ''' </summary>
        Public Shared ReadOnly Property SIteGroupSelectCreateAction_HelpText() As String
            Get
                ' The key must keep its capital "SI" exactly, because ResourceManager matches
                ' names case-sensitively by default.
                Return CStr(m_InnerResourceManager.GetObject("SIteGroupSelectCreateAction_HelpText"))
            End Get
        End Property

#End Region

        Shared Sub New()
            Dim assm As Assembly = GetType(Text).Assembly

            ' Same base name as the image wrapper, resolved within this type's assembly.
            m_InnerResourceManager = New ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", assm)
        End Sub

        ''' <summary>
        ''' Instances hold no state, since every member is shared.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
    End Class

End Namespace
#End Region
