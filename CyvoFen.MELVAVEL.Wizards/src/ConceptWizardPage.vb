' Wizard page whose session data object is a Concept.
Imports Cyvofen.MELVAVEL.DataObjects

Public Class ConceptWizardPage
    Inherits NamedTimestampedObjectWizardPage(Of Concept)

End Class
