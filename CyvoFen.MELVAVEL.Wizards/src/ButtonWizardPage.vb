' Wizard page for a Button, with the concept scoping from its base.
Imports Cyvofen.MELVAVEL.DataObjects

Public Class ButtonWizardPage
    Inherits ConceptObjectWizardPage(Of DataObjects.Button)

End Class
