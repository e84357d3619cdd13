' Opens the item wizard as a modal dialog at the action, create or select-item page, through three
' public launchers. LaunchWizard loads the concept's price tier groups first and redirects to
' price-tier group creation when there are none. After the dialog closes, an OK result reassigns
' the current concept. A ShowItemReport flag set in the session runs the concept item report
' through the root work item's commands.
Imports System.Drawing
Imports CyvoFen.MELVAVEL.Wizards
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities
Imports TorreTo.CompositeUI
Imports TorreTo.CompositeUI.Commands
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard

Public Class ItemWizardCommand
    Inherits ReflectionCommand


    Public Sub New(ByVal CommandName As String, ByVal WorkItem As WorkItem)
        MyBase.New(CommandName, WorkItem)
    End Sub

#Region " Wizard Launching "

    ''' <summary>
    ''' Unlike the other wizard commands, these launchers are Public.
    ''' </summary>
    Public Sub LaunchItemWizard()
        LaunchWizard(GetType(ItemSelectAction))
    End Sub

    Public Sub LaunchItemWizardAdd()
        LaunchWizard(GetType(ItemSelectCreateAction))
    End Sub

    Public Sub LaunchItemWizardModify()
        LaunchWizard(GetType(ItemSelectItem))
    End Sub

    Friend Sub LaunchWizard(ByVal StartPage As Type)

        Using aero As New AeroWizard
            With aero
                .Title = "Item"
                .HeaderImage = Wizards.Resources.Items.Images.barcode_48
                If StartPage Is GetType(ItemSelectItem) Then .Frame.WizardSession.Item("WizardMode") = WizardMode.Redirect

                If WorkItem.Services.Get(Of ConceptService)().CurrentConcept IsNot Nothing Then
                    .Frame.SetSession("ConceptRef", WorkItem.Services.Get(Of ConceptService)().CurrentConcept)
                    ' Price tier groups are loaded before the count check. Example: a concept with
                    ' 0 groups opens PriceTierSelectGroupCreateAction, and StartPage is not saved
                    ' as NextPage in that branch. With 2 groups, the wizard opens at StartPage.
                    WorkItem.Services.Get(Of ConceptService)().CurrentConcept.LoadPriceTierGroups(False)
                    If WorkItem.Services.Get(Of ConceptService)().CurrentConcept.PriceTierGroups.Count = 0 Then
                        .Frame.Go(GetType(PriceTierSelectGroupCreateAction))
                    Else
                        .Frame.Go(StartPage)
                    End If

                Else
                    .Frame.SetSession("NextPage", StartPage)
                    .Frame.Go(GetType(ConceptSelectConcept))
                End If

                If .ShowDialog(TorreTo.Shell.Common.Functions.ParentForm) = DialogResult.OK Then
                    WorkItem.Services.Get(Of ConceptService)().CurrentConcept = WorkItem.Services.Get(Of ConceptService)().CurrentConcept ' refresh view

                End If
                ' Read inside the Using block, before the wizard is disposed, and checked whatever
                ' the dialog result was. For a concept named "North", the report gets the
                ' parameter string "ConceptName=North".
                If .Frame.GetSession(Of Boolean)("ShowItemReport") Then
                    WorkItem.RootWorkItem.Commands("Reports.Run").Execute("Concept Item Report", String.Format("ConceptName={0}", WorkItem.Services.Get(Of ConceptService).CurrentConcept.Name))
                End If
            End With
        End Using

    End Sub

#End Region

End Class
