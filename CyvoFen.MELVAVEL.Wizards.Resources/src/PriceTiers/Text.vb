' Supplies three help strings from the same resource base name used by Images, through a
' ResourceManager that a shared constructor creates once for the assembly defining Text. Every
' getter reuses that manager and makes a fresh culture-aware GetObject lookup on each read.
Namespace PriceTiers
Public Class Text

    Private Shared m_InnerResourceManager As System.Resources.ResourceManager = Nothing

    Shared Sub New()
        m_InnerResourceManager = New System.Resources.ResourceManager("CyvoFen.MELVAVEL.Wizards.Resources.Resources", GetType(Text).Assembly)
    End Sub

    Public Shared ReadOnly Property PriceTiersSelectAction_HelpTextLink() As String
        Get
            ' DirectCast returns Nothing for a missing key and throws InvalidCastException for a
            ' non-String entry. The lookup is case-sensitive.
            Return DirectCast(m_InnerResourceManager.GetObject("PriceTiersSelectAction_HelpTextLink"), String)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTiersSelectAction_HelpText() As String
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("PriceTiersSelectAction_HelpText"), String)
        End Get
    End Property
    Public Shared ReadOnly Property PriceTierSelectCreateAction_HelpText() As String
        Get
            Return DirectCast(m_InnerResourceManager.GetObject("PriceTierSelectCreateAction_HelpText"), String)
        End Get
    End Property

End Class
End Namespace
