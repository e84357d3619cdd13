' Exposes three help strings for site actions as shared properties. Each reads one entry by its
' literal key through a ResourceManager that the shared constructor creates once.
Namespace Sites
    Public Class Text
        Public Shared ReadOnly Property SitesSelectCreateAction_HelpText() As String
            Get
                ' DirectCast yields Nothing for an absent key and throws InvalidCastException for
                ' a non-string entry, so a mistyped key shows up as Nothing rather than as an
                ' error.
                Return DirectCast(m_InnerResourceManager.GetObject("SitesSelectCreateAction_HelpText"), String)
            End Get
        End Property
        Public Shared ReadOnly Property SitesEnterRelatedObjects_HelpText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("SitesEnterRelatedObjects_HelpText"), String)
            End Get
        End Property
        Public Shared ReadOnly Property SiteSelectAction_HelpText() As String
            Get
                Return DirectCast(m_InnerResourceManager.GetObject("SiteSelectAction_HelpText"), String)
            End Get
        End Property

        Private Shared m_InnerResourceManager As System.Resources.ResourceManager = Nothing

        Shared Sub New()
            m_InnerResourceManager = New System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Text).Assembly)
        End Sub
    End Class
End Namespace
