' Wizard page that switches the Disabled flag of the concept stored in the frame session under
' "ConceptRef". On entry it words the header by wizard mode, and the title, button text and image
' by the concept's current state. On click it flips the flag and saves, then either moves on to
' the modify-action page or finishes the wizard.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.Wizards.WizardUtilities

Partial Public Class ConceptTurnOnOff
	Inherits SegoeUIWizardPage

	Private Sub ConceptTurnOnOff_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		Dock = DockStyle.Fill
	End Sub

	Private Sub ConceptTurnOnOff_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter

		Dim oConcept As Concept = Me.Frame.GetSession(Of Concept)("ConceptRef")

		' Any mode other than WizardModify gets the Adding header.
		If Me.Frame.GetSession(Of WizardMode)("WizardMode") = WizardMode.WizardModify Then
			HeaderTitle = String.Format("Managing '{0}'", oConcept.Name)
		Else
			HeaderTitle = String.Format("Adding '{0}'", oConcept.Name)
		End If

		If oConcept.Disabled Then
			Title = String.Format("Would you like to turn on '{0}'?", oConcept.Name)
			cmdTurnConceptOnOff.Text = "Yes, turn on this restaurant concept"
			cmdTurnConceptOnOff.Description = "Enable this restaurant concept. I want to use it."
			cmdTurnConceptOnOff.Image = CyvoFen.MELVAVEL.Wizards.Resources.Concept.Images.concept_shield_apply_48x48
		Else
			Title = String.Format("Are you sure you want to turn off '{0}'?", oConcept.Name)
			cmdTurnConceptOnOff.Text = "I'm sure, turn off this concept"
			cmdTurnConceptOnOff.Description = "Disable this concept. I don't want to use it anymore."
			cmdTurnConceptOnOff.Image = CyvoFen.MELVAVEL.Wizards.Resources.Concept.Images.concept_shield_delete_48x48
		End If

		oConcept = Nothing
	End Sub

	Private Sub cmdTurnConceptOnOff_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdTurnConceptOnOff.Click

		' Reads the concept from the session again instead of reusing the entry-time copy, so the
		' branch follows its state at click time.
		Dim oConcept As Concept = Me.Frame.GetSession(Of Concept)("ConceptRef")
		If oConcept.Disabled Then
			oConcept.Disabled = False
			oConcept.Save(False)

			Me.Frame.Go(GetType(ConceptSelectModifyAction))
		Else
			oConcept.Disabled = True
			oConcept.Save(False)

			' Disabling ends the wizard here, while enabling continues to the modify-action page.
			Me.Frame.Finish()
		End If

		oConcept = Nothing

	End Sub

End Class
