' Exposes localized label strings through shared read-only properties, using the same embedded
' resource set that Image reads. One ResourceManager, created once by the shared constructor,
' serves every getter. Each getter passes a literal key to GetObject and converts the result to
' String.
Imports System.Resources

Namespace Languages

    ''' <summary>
    '''    A strongly-typed resource class, for looking up localized strings, etc.
    ''' </summary>

    Public Class Text

        Private Shared m_InnerResourceManager As Global.System.Resources.ResourceManager = Nothing

        ''' <summary>
        '''   Creates the ResourceManager instance used by this class.
        ''' </summary>
        Shared Sub New()
            ' The base name matches Image's, so both classes resolve keys against one set of
            ' .resources files for the current UI culture.
            m_InnerResourceManager = New Global.System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Text).Assembly)
        End Sub

        ''' <summary>
        ''' A missing key gives Nothing, which CType passes through unchanged, so these properties
        ''' return Nothing rather than throwing.
        ''' </summary>
        Public Shared ReadOnly Property LanguagesEnterBulkLanguages_lblSearchMenu() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("LanguagesEnterBulkLanguages_lblSearchMenu"), String)
            End Get
        End Property

        Public Shared ReadOnly Property LanguagesEnterBulkLanguages_lblSearchScreen() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("LanguagesEnterBulkLanguages_lblSearchScreen"), String)
            End Get
        End Property

        Public Shared ReadOnly Property LanguagesEnterBulkLanguages_lblSearchButton() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("LanguagesEnterBulkLanguages_lblSearchButton"), String)
            End Get
        End Property

        Public Shared ReadOnly Property LanguagesEnterBulkLanguages_lblSearchCoupon() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("LanguagesEnterBulkLanguages_lblSearchCoupon"), String)
            End Get
        End Property

        Public Shared ReadOnly Property LanguagesEnterBulkLanguages_lblSearchItem() As String
            Get
                Return CType(m_InnerResourceManager.GetObject("LanguagesEnterBulkLanguages_lblSearchItem"), String)
            End Get
        End Property

    End Class

End Namespace
