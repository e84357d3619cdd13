' A wizard page where the user picks between creating a new screen or copying an existing one. On
' each entry it sets its title, images and help text, requires a concept under "ConceptRef" in the
' wizard session, and loads that concept's screens. The copy button is enabled only when screens
' of the session's "ScreenType" exist. Creating stores add mode and a new typed screen in the
' session, then goes to ScreenEnterName. Copying stores copy mode, then goes to
' ScreenSelectScreen.
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo
Imports CyvoFen.MELVAVEL.Wizards.Resources

Public Class ScreenSelectCreateAction

    Private Sub ScreenSelectCreateAction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Make it fill the parent
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ScreenSelectCreateAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' This runs on every entry, so the shared help dialog is pointed back at this page's text
        ' each time the page is shown.
        SetPropertiesFromResources()

        'Check for necessary variables.

        If Frame.GetSession(Of Concept)("ConceptRef") Is Nothing Then
            Throw New NullReferenceException("Concept Reference must be set to Frame.WizardSession(""ConceptRef"")")
        End If

        Dim currentConcept As Concept
        currentConcept = Frame.GetSession(Of Concept)("ConceptRef")

        'Load the screens in the concept.
        currentConcept.LoadScreens(False)

        ' For example, a count of 0 for the chosen type disables copying and leaves only creation
        ' from scratch.
        If currentConcept.Screens(Frame.GetSession(Of Screen.ScreenTypes)("ScreenType")).Count = 0 Then
            cmdCopyExistingScreen.Enabled = False
        Else
            cmdCopyExistingScreen.Enabled = True
        End If

        currentConcept = Nothing

    End Sub


    Private Sub cmdCreateScreenFromScratch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateScreenFromScratch.Click

        Frame.WizardSession.Item("WizardMode") = WizardUtilities.WizardMode.WizardAdd
        ' The screen must be stored before the next line, which reads it back from the session to
        ' set its type.
        Frame.WizardSession.Item("ScreenRef") = Frame.GetSession(Of Concept)("ConceptRef").CreateScreen

        'Set the type
        Frame.GetSession(Of Screen)("ScreenRef").ScreenType = Frame.GetSession(Of Screen.ScreenTypes)("ScreenType")

        Frame.Go(GetType(ScreenEnterName))

    End Sub

    Private Sub cmdCopyExistingScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyExistingScreen.Click

        Frame.WizardSession.Item("WizardMode") = WizardUtilities.WizardMode.WizardCopy
        Frame.Go(GetType(ScreenSelectScreen))

    End Sub

    Private Sub lnkHelpText_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpText.LinkClicked

        Frame.HelpDialog.Show()

    End Sub

    Private Sub SetPropertiesFromResources()
        Title = "How would you like to create your new screen?"
        cmdCreateScreenFromScratch.Image = Resources.Screens.Images.Screen_Green_Add
        cmdCopyExistingScreen.Image = Resources.Screens.Images.Screen_Search

        Frame.HelpDialog.Title = lnkHelpText.Text
        Frame.HelpDialog.HelpText = Resources.Screens.Text.ScreenSelectCreateAction_HelpText

    End Sub
End Class
