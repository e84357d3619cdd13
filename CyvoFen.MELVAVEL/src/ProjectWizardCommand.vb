' Opens the project wizard as a modal dialog at the action, select-project or create-action page,
' through private launchers. LaunchWizard marks redirect mode only for the select-project start.
' It attaches the current concept, or detours through concept selection with the start page saved
' as NextPage. On OK it reassigns the current concept, and the Using block disposes the dialog.
Imports System.Drawing

Imports CyvoFen.MELVAVEL.Wizards
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities
Imports TorreTo.CompositeUI
Imports TorreTo.CompositeUI.Commands
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard

Public Class ProjectWizardCommand
    Inherits ReflectionCommand

#Region "Constants"

    Public Const ProjectWizard As String = "Wizard.Projects"
    Public Const ProjectModifyWizard As String = "Wizard.Projects.Modify"
    Public Const ProjectAddWizard As String = "Wizard.Projects.Add"

    Public Const LaunchProjectWizardModule As String = "LaunchProjectWizard"

    Public Const ProjectWizardModifyCommand As String = "LaunchProjectWizardModify"
    Public Const ProjectWizardAddCommand As String = "LaunchProjectWizardAdd"

#End Region

#Region " Constructor(s) "


    Public Sub New(ByVal CommandName As String, ByVal WorkItem As WorkItem)
        MyBase.New(CommandName, WorkItem)
    End Sub

#End Region

#Region " Wizard Launching "


    ''' <summary>
    ''' The only difference between these three is the first page. Nothing else is passed to
    ''' LaunchWizard.
    ''' </summary>
    Private Sub LaunchProjectWizard()
        LaunchWizard(GetType(ProjectSelectAction))
    End Sub

    Private Sub LaunchProjectWizardModify()
        LaunchWizard(GetType(ProjectSelectProject))
    End Sub

    Private Sub LaunchProjectWizardAdd()
        LaunchWizard(GetType(ProjectSelectCreateAction))
    End Sub

    Friend Sub LaunchWizard(ByVal StartPage As Type)

        Using aero As New AeroWizard
            With aero
                .Title = "Project"
                .HeaderImage = Wizards.Resources.Project.Images.product_in_proccess_48

                ' Only an exact match on ProjectSelectProject sets Redirect. Starting at the
                ' action or create page leaves WizardMode unset.
                If StartPage Is GetType(ProjectSelectProject) Then .Frame.WizardSession.Item("WizardMode") = WizardMode.Redirect

                ' The concept service is queried once for the check and again for the value.
                ' Without a current concept, ConceptSelectConcept is shown first and StartPage
                ' waits in NextPage.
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
