' Opens the menu wizard as a modal dialog at the action, select-menu or create-action page,
' through three private launchers. LaunchWizard sets redirect mode only when starting at menu
' selection. It stores the current concept as ConceptRef, or opens concept selection with the
' start page saved as NextPage. An OK result reassigns the current concept.
Imports System.Drawing
Imports CyvoFen.MELVAVEL.Wizards
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities
Imports TorreTo.CompositeUI
Imports TorreTo.CompositeUI.Commands
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard


Public Class MenuWizardCommand
    Inherits ReflectionCommand


#Region " Constants "

    Public Const MenuWizard As String = "Wizard.Menu"
    Public Const MenuModifyWizard As String = "Wizard.Menu.Modify"
    Public Const MenuAddWizard As String = "Wizard.Menu.Add"

    Public Const LaunchMenuWizardModule As String = "LaunchMenuWizard"

    Public Const MenuWizardModifyCommand As String = "LaunchMenuWizardModify"
    Public Const MenuWizardAddCommand As String = "LaunchMenuWizardAdd"

#End Region

#Region " Constructor(s) "


    Public Sub New(ByVal CommandName As String, ByVal WorkItem As WorkItem)
        MyBase.New(CommandName, WorkItem)
    End Sub

#End Region

#Region " Wizard Launching "

    ''' <summary>
    ''' Each launcher passes only the start page type. Title "Menu" and the menu image are fixed in
    ''' LaunchWizard.
    ''' </summary>
    Private Sub LaunchMenuWizard()
        LaunchWizard(GetType(MenuSelectAction))
    End Sub

    Private Sub LaunchMenuWizardModify()
        LaunchWizard(GetType(MenuSelectMenu))
    End Sub

    Private Sub LaunchMenuWizardAdd()
        LaunchWizard(GetType(MenuSelectCreateAction))
    End Sub

    Friend Sub LaunchWizard(ByVal StartPage As Type)

        Using aero As New AeroWizard
            With aero
                .Title = "Menu"
                .HeaderImage = Wizards.Resources.Menu.Images.Menu_48x48

                ' Set before any navigation, so the flag is already in the session even when
                ' concept selection is shown first.
                If StartPage Is GetType(MenuSelectMenu) Then .Frame.WizardSession.Item("WizardMode") = WizardMode.Redirect

                ' ConceptRef and NextPage are mutually exclusive here: exactly one is written,
                ' depending on whether a concept is current.
                If WorkItem.Services.Get(Of ConceptService)().CurrentConcept IsNot Nothing Then
                    .Frame.SetSession("ConceptRef", WorkItem.Services.Get(Of ConceptService)().CurrentConcept)
                    .Frame.Go(StartPage)
                Else
                    .Frame.SetSession("NextPage", StartPage)
                    .Frame.Go(GetType(ConceptSelectConcept))
                End If

                If .ShowDialog(TorreTo.Shell.Common.Functions.ParentForm) = DialogResult.OK Then
                    WorkItem.Services.Get(Of ConceptService)().CurrentConcept = WorkItem.Services.Get(Of ConceptService)().CurrentConcept ' refresh view
                End If

            End With
        End Using
    End Sub

#End Region

End Class
