' This is the opening page of the concept wizard, with two routes: create a new concept or manage
' an existing one. On entry it fills the button captions, descriptions and icons, and the frame's
' shared help dialog, from resource text. The manage route also records Modify mode in the wizard
' session, which the concept list page reads when a concept is clicked.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

Public Class ConceptSelectAction

    Private Sub ConceptStartPage_Load(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub


    Private Sub ConceptStartPage_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.Title = Resources.Concept.Text.ConceptSelectAction_Title

        cmdAddNewConcept.Text = Resources.Concept.Text.ConceptSelectAction_CmdAddText
        cmdAddNewConcept.Description = Resources.Concept.Text.ConceptSelectAction_CmdAddDescription
        cmdAddNewConcept.Image = Resources.Concept.Images.concept_add_48x48

        cmdManageExistingConcept.Text = Resources.Concept.Text.ConceptSelectAction_CmdManageText
        cmdManageExistingConcept.Description = Resources.Concept.Text.ConceptSelectAction_CmdManageDescription
        cmdManageExistingConcept.Image = Resources.Concept.Images.concept_settings_48x48

        linkWhatIsAConcept.Text = Resources.Concept.Text.ConceptSelectAction_HelpLinkText
        ' The help dialog belongs to the frame, so its title and text are set again each time this
        ' page is entered.
        Me.Frame.HelpDialog.Title = linkWhatIsAConcept.Text
        Me.Frame.HelpDialog.HelpText = Resources.Concept.Text.ConceptSelectAction_HelpText


    End Sub


    Private Sub cmdAddNewConcept_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) Handles cmdAddNewConcept.Click
        Me.Frame.Go(GetType(ConceptSelectCreateAction))
    End Sub

    Private Sub cmdManageExistingConcept_Click(ByVal sender As System.Object, _
                                               ByVal e As System.EventArgs) Handles cmdManageExistingConcept.Click
        Me.Frame.Go(GetType(ConceptSelectConcept))
        ' ConceptSelectConcept reads this value through its WizardMode property only when a button
        ' is clicked, not when the page is entered.
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardModify
    End Sub

    Private Sub linkWhatIsAConcept_LinkClicked(ByVal sender As System.Object, _
                                               ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWhatIsAConcept.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub
End Class
