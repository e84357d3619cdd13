' Opens the multiple record change wizard modally from one of three public entry points, each
' naming a different first page. LaunchWizard passes the current concept from ConceptService to
' the wizard under "ConceptRef" and goes to that page. With no current concept it stores the page
' under "NextPage" and opens ConceptSelectConcept instead.
Imports System
Imports TorreTo.CompositeUI
Imports TorreTo.Shell.Common

Public Class MultiRecordChangeWizardCommand
    Inherits ReflectionCommand

    Public Sub New(ByVal CommandName As String, ByVal WorkItem As WorkItem)
        MyBase.New(CommandName, WorkItem)
    End Sub

    'Multi Record Change
    Public Sub LaunchMultiRecordChangeWizard()
        LaunchWizard(GetType(Wizards.MultiRecChangeSelectAction))
    End Sub
    Public Sub LaunchMultiRecordChangeWizardItems()
        LaunchWizard(GetType(Wizards.MultiRecChangeSelectItems))
    End Sub
    Public Sub LaunchMultiRecordChangeWizardButtons()
        LaunchWizard(GetType(Wizards.MultRecChangeButtonSelectType))
    End Sub

    ''' <summary>
    ''' No WizardMode value is written to the session for any start page; only the first page
    ''' differs between the three entry points.
    ''' </summary>
    Friend Sub LaunchWizard(ByVal StartPage As Type)
        Using WizardForm As New TorreTo.Shell.Wizard.AeroWizard
            With WizardForm
                .Title = "Multiple Record Change"
                .HeaderImage = My.Resources.MultiRecordChange_24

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
