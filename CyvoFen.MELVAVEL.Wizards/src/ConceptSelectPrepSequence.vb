' Wizard page that asks whether prep sequences will be used for the concept being added, naming
' that concept in the header. Its two buttons send the frame to different next pages: one to enter
' prep sequences, the other skipping ahead to button colours.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.Wizards.WizardUtilities

Partial Public Class ConceptSelectPrepSequence
	Inherits SegoeUIWizardPage

	Private Sub ConceptSelectPrepSequence_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		MustValidateForm = True
	End Sub

	Private Sub ConceptSelectPrepSequence_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter

		Title = "Do you want to use prep sequences?"
		' Expects an earlier page to have stored a Concept in the frame session under
		' "ConceptRef". The header always says Adding, since this page has no modify-mode wording.
		HeaderTitle = String.Format("Adding '{0}'", Me.Frame.GetSession(Of Concept)("ConceptRef").Name)

		cmdYesPrepSequences.Image = CyvoFen.MELVAVEL.Wizards.Resources.Concept.Images.concept_right_48x48
		cmdNoPrepSequences.Image = CyvoFen.MELVAVEL.Wizards.Resources.Concept.Images.concept_delete_48x48
	End Sub

	Private Sub cmdYesPrepSequences_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYesPrepSequences.Click
		Me.Frame.Go(GetType(ConceptEnterPrepSequence))
	End Sub

	Private Sub cmdNoPrepSequences_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNoPrepSequences.Click
		Me.Frame.Go(GetType(ConceptEnterButtonColors))
	End Sub

End Class
