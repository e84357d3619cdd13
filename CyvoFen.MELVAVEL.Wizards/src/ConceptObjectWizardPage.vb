' Base page for objects that belong to a concept. It stores the owning concept in the wizard
' frame's shared session under "ConceptRef", so every page in one wizard reads the same concept.
Imports Cyvofen.MELVAVEL.DataObjects

Public Class ConceptObjectWizardPage(Of T As NamedTimestampedObject)
    Inherits NamedTimestampedObjectWizardPage(Of T)
    Property Concept() As Concept
        Get
            If Not DesignMode Then
                Return Frame.GetSession(Of Concept)("ConceptRef")
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal value As Concept)
            If Not DesignMode Then Frame.WizardSession("ConceptRef") = value
        End Set
    End Property

    ''' <summary>
    ''' Needs a concept already stored under ConceptRef. In design mode, Concept returns Nothing.
    ''' </summary>
    Public Function GetScreens() As NumberedObjectList(Of Screen)
        Return Concept.Screens.GetActive()
    End Function
End Class
