''' <summary>
''' Wizard session keys shared by the item tag pages (see ItemTagSelectItem).
''' </summary>
Public NotInheritable Class SessionVariables
    Public Const ConceptItemTagItems As String = "ConceptItemTagItems"
    Public Const ConceptDeleteItemTagItems As String = "ConceptDeleteItemTagItems"
    Public Const ConceptDirtyItemTagItems As String = "ConceptDirtyItemTagItems"
End Class
