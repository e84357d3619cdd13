' Opens the modifier group wizard in a modal dialog, starting at one of three pages chosen by
' which private launcher runs. Every launcher calls LaunchWizard, which sets the title and header
' image and marks Manage mode when the start page is ModifierGroupSelectModifierGroup. It then
' either goes straight to the start page or, when ConceptService has no current concept, opens
' ConceptSelectConcept with the start page stored under "NextPage".
Imports System

Imports TorreTo.CompositeUI
Imports TorreTo.Shell.Common

Public Class ModifierGroupWizardCommand
    Inherits ReflectionCommand

    Public Const ModifierGroupWizard As String = "Wizard.ModifierGroup"
    Public Const ModifierGroupModifyWizard As String = "Wizard.ModifierGroup.Modify"
    Public Const ModifierGroupAddWizard As String = "Wizard.ModifierGroup.Add"

    ''' <summary>
    ''' Each value matches the name of a private Sub below character for character, for example
    ''' LaunchModifierGroupWizard; the other two command constants pair with their Subs the same
    ''' way.
    ''' </summary>
    Public Const LaunchModifierGroupWizardCommand As String = "LaunchModifierGroupWizard"
    Public Const ModifierGroupWizardModifyCommand As String = "LaunchModifierGroupWizardModify"
    Public Const ModifierGroupWizardAddCommand As String = "LaunchModifierGroupWizardAdd"

    Public Sub New(ByVal CommandName As String, ByVal WorkItem As WorkItem)
        MyBase.New(CommandName, WorkItem)
    End Sub

    Private Sub LaunchModifierGroupWizard()
        LaunchWizard(GetType(Wizards.ModifierGroupSelectAction))
    End Sub

    Private Sub LaunchModifierGroupWizardModify()
        LaunchWizard(GetType(Wizards.ModifierGroupSelectModifierGroup))
    End Sub

    Private Sub LaunchModifierGroupWizardAdd()
        LaunchWizard(GetType(Wizards.ModifierGroupSelectCreateAction))
    End Sub

    Friend Sub LaunchWizard(ByVal StartPage As Type)
        Using WizardForm As New TorreTo.Shell.Wizard.AeroWizard
            With WizardForm
                .Title = "Modifier Group"
                .HeaderImage = Wizards.Resources.ModifierGroup.Images.Modifier_48x48

                ' Set before either branch below, so Manage mode is already in the session even
                ' when the wizard goes through concept selection first.
                If StartPage Is GetType(Wizards.ModifierGroupSelectModifierGroup) Then .Frame.WizardSession("WizardMode") = Wizards.WizardUtilities.WizardMode.Manage

                If (WorkItem.Services.Get(Of ConceptService).CurrentConcept IsNot Nothing) Then
                    .Frame.SetSession("ConceptRef", WorkItem.Services.Get(Of ConceptService).CurrentConcept)
                    .Frame.Go(StartPage)
                Else
                    .Frame.SetSession("NextPage", StartPage)
                    .Frame.Go(GetType(Wizards.ConceptSelectConcept))
                End If

                If .ShowDialog(Functions.ParentForm) = DialogResult.OK Then WorkItem.Services.Get(Of ConceptService).CurrentConcept = WorkItem.Services.Get(Of ConceptService).CurrentConcept

            End With
        End Using
    End Sub

End Class
