' Opens the shift tier wizard as a modal dialog at one of three first pages, one per private
' starter. LaunchWizard marks Manage mode for ShiftTierSelectShiftTier. It then passes the current
' concept as "ConceptRef" and goes to the page, or, with no current concept, keeps the page under
' "NextPage" and shows ConceptSelectConcept first.
Imports TorreTo.CompositeUI
Imports TorreTo.Shell.Common

Public Class ShiftTiersCommands
    Inherits ReflectionCommand

    Public Sub New(ByVal CommandName As String, ByVal WorkItem As WorkItem)
        MyBase.New(CommandName, WorkItem)
    End Sub

    'Shift Tier Wizard
    Private Sub ShiftTiersWizard()
        LaunchWizard(GetType(Wizards.ShiftTierSelectActions))
    End Sub

    Private Sub ShiftTiersWizardManage()
        LaunchWizard(GetType(Wizards.ShiftTierSelectShiftTier))
    End Sub

    Private Sub ShiftTiersWizardAdd()
        LaunchWizard(GetType(Wizards.ShiftTierSelectCreateAction))
    End Sub

    Friend Sub LaunchWizard(ByVal StartPage As Type)
        Using WizardForm As New TorreTo.Shell.Wizard.AeroWizard
            With WizardForm

                .Title = "Shift Tier"
                .HeaderImage = Wizards.Resources.Shifts.Images.time_48x48


                ' Set ahead of the concept check, so the mode is already in the session if the
                ' wizard goes through ConceptSelectConcept first.
                If StartPage Is GetType(Wizards.ShiftTierSelectShiftTier) Then
                    .Frame.WizardSession("WizardMode") = Wizards.WizardUtilities.WizardMode.Manage
                End If

                If (WorkItem.Services.Get(Of ConceptService).CurrentConcept IsNot Nothing) Then
                    .Frame.SetSession("ConceptRef", WorkItem.Services.Get(Of ConceptService).CurrentConcept)
                    .Frame.Go(StartPage)
                Else
                    .Frame.SetSession("NextPage", StartPage)
                    .Frame.Go(GetType(Wizards.ConceptSelectConcept))
                End If

                ' Only an OK result writes CurrentConcept back; the Using block disposes the form
                ' whatever the result.
                If .ShowDialog(Functions.ParentForm) = DialogResult.OK Then WorkItem.Services.Get(Of ConceptService).CurrentConcept = WorkItem.Services.Get(Of ConceptService).CurrentConcept

            End With
        End Using
    End Sub

End Class
