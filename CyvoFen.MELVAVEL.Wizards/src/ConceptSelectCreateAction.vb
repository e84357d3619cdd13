' Starts the concept wizard. Both handlers put a new Concept under the "ConceptRef" session key
' and record a mode under "WizardMode" before navigating, so later pages read both from the shared
' wizard session.
Imports CyvoFen.MELVAVEL.DataObjects
Public Class ConceptSelectCreateAction

    Private Sub cmdCreateConceptFromScratch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateConceptFromScratch.Click

        Me.Frame.WizardSession("ConceptRef") = New Concept
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardAdd
        Me.Frame.Go(GetType(ConceptEnterName))

    End Sub

    ''' <summary>
    ''' Copy mode still creates a blank Concept here, but it goes to the concept-selection page
    ''' instead of the name-entry page.
    ''' </summary>
    Private Sub cmdCopyExistingConcept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyExistingConcept.Click

        Me.Frame.WizardSession("ConceptRef") = New Concept
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardCopy
        Me.Frame.Go(GetType(ConceptSelectConcept))

    End Sub


End Class
