' Lets the user choose how to modify the concept stored in the wizard session under "ConceptRef":
' edit its settings or switch it on or off. On each page entry, the title and the toggle button
' are refreshed from that concept. Both choices store WizardModify as "WizardMode" in the session
' before moving to the next page, so that page starts in modify mode.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data
Imports TorreTo.Shell
Imports CyvoFen.MELVAVEL.Wizards.Resources.Concept

Public Class ConceptSelectModifyAction
    Inherits SegoeUIWizardPage

    Private Sub ConceptManageConcept_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MyBase.Dock = DockStyle.Fill
    End Sub

    Private Sub ConceptManageConcept_WizardPageEnter(ByVal sender As System.Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageEnter

        ' When the session holds no concept, the page keeps the title and button text it already
        ' had.
        If Me.Frame.GetSession(Of Concept)("ConceptRef") IsNot Nothing Then
            Dim currentConcept As Concept = Me.Frame.GetSession(Of Concept)("ConceptRef")
            Me.Title = String.Format("What do you want to do with '{0}'?", currentConcept.Name)

            Me.cmdChangeSettings.Image = Images.concept_settings_48x48

            ' A disabled concept is offered enabling with the apply icon, and an enabled one is
            ' offered disabling with the delete icon.
            If currentConcept.Disabled Then
                Me.cmdTurnConceptOnOff.Text = "Turn it on"
                Me.cmdTurnConceptOnOff.Description = "Enable this restaurant concept."
                Me.cmdTurnConceptOnOff.Image = Images.concept_shield_apply_48x48
            Else
                Me.cmdTurnConceptOnOff.Text = "Turn off the restaurant concept"
                Me.cmdTurnConceptOnOff.Description = "Disable this restaurant concept."
                Me.cmdTurnConceptOnOff.Image = Images.concept_shield_delete_48x48
            End If
            currentConcept = Nothing
        End If

    End Sub

    Private Sub cmdChangeSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdChangeSettings.Click
        ' The mode is written before Go, so it is already in the session when the next page opens.
        Me.Frame.WizardSession.Item("WizardMode") = WizardUtilities.WizardMode.WizardModify
        Me.Frame.Go(GetType(ConceptEnterName))
    End Sub

    Private Sub cmdTurnConceptOnOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTurnConceptOnOff.Click
        Me.Frame.WizardSession.Item("WizardMode") = WizardUtilities.WizardMode.WizardModify
        Me.Frame.Go(GetType(ConceptTurnOnOff))
    End Sub
End Class
