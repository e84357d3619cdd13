' Opens the screen tier group wizard modally, with a ScreenTierGroupWizardController carrying the
' concept and mode. When ConceptService has a current concept, LaunchWizard builds the controller
' from it and stores it under "WizardController" before going to the start page. Without a concept
' it stores the start page under "NextPage" and opens ConceptSelectConcept, creating no controller
' and setting no mode.
Imports TorreTo.CompositeUI
Imports TorreTo.Shell.Common

Public Class ScreenTierGroupCommands
    Inherits ReflectionCommand

    Public Sub New(ByVal CommandName As String, ByVal WorkItem As WorkItem)
        MyBase.New(CommandName, WorkItem)
    End Sub

    'Screen Tier Group Wizard
    Private Sub ScreenTierGroupWizard()
        LaunchWizard(GetType(Wizards.ScreenTierGroupSelectAction))
    End Sub

    Private Sub ScreenTierGroupWizardManage()
        LaunchWizard(GetType(Wizards.ScreenTierGroupSelectScreenTierGroup))
    End Sub

    Private Sub ScreenTierGroupWizardAdd()
        LaunchWizard(GetType(Wizards.ScreenTierGroupEnterNameDescription))
    End Sub

    Friend Sub LaunchWizard(ByVal StartPage As Type)
        Using WizardForm As New TorreTo.Shell.Wizard.AeroWizard
            With WizardForm

                .Title = "Screen Tier Group"
                .HeaderImage = Wizards.Resources.Screens.Images.Screen_Multiple

                If (WorkItem.Services.Get(Of ConceptService).CurrentConcept IsNot Nothing) Then
                    .Frame.WizardSession("WizardController") = New Wizards.ScreenTierGroupWizardController(WorkItem.Services.Get(Of ConceptService).CurrentConcept)
                    ' For example, ScreenTierGroupWizard starts at ScreenTierGroupSelectAction,
                    ' which is not the select page, so it also takes the Add branch and gets a
                    ' newly created group, just like ScreenTierGroupWizardAdd.
                    If StartPage Is GetType(Wizards.ScreenTierGroupSelectScreenTierGroup) Then
                        .Frame.GetSession(Of Wizards.ScreenTierGroupWizardController)("WizardController").Mode = Wizards.WizardUtilities.WizardMode.Manage
                    Else
                        .Frame.GetSession(Of Wizards.ScreenTierGroupWizardController)("WizardController").Mode = Wizards.WizardUtilities.WizardMode.Add
                        ' The new group comes from the controller's Concept via
                        ' CreateScreenTierGroup and is held on the controller before the first
                        ' page shows.
                        .Frame.GetSession(Of Wizards.ScreenTierGroupWizardController)("WizardController").ScreenTierGroup = .Frame.GetSession(Of Wizards.ScreenTierGroupWizardController)("WizardController").Concept.CreateScreenTierGroup
                    End If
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
