' Opens the item tag wizard as a modal dialog after preparing the current concept's tag data.
' LaunchWizard reloads tag types and empties the pending delete and dirty item lists before any
' page runs, so each session begins without earlier edits. When assigning tags to items is
' requested but no tag types exist, it starts at tag-type entry instead. After OK the current
' concept is reassigned.
Imports CyvoFen.MELVAVEL.Wizards
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities
Imports TorreTo.CompositeUI
Imports TorreTo.CompositeUI.Commands
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard

Public Class ItemTagWizardCommand
    Inherits ReflectionCommand

#Region "Constants"

    Public Const ItemTagWizard As String = "Wizard.ItemTags"
    Public Const ItemTagModifyWizard As String = "Wizard.ItemTags.Modify"
    Public Const ItemTagItemModifyWizard As String = "Wizard.ItemTagItems.Modify"
    Public Const LaunchItemTagWizardModule As String = "LaunchItemTagsWizard"
    Public Const ItemTagWizardModifyCommand As String = "LaunchItemTagsWizardModify"
    Public Const ItemTagItemWizardModifyCommand As String = "LaunchItemTagItemsWizardModify"

#End Region

#Region " Constructor(s) "


    Public Sub New(ByVal CommandName As String, ByVal WorkItem As WorkItem)
        MyBase.New(CommandName, WorkItem)
    End Sub

#End Region

#Region " Wizard Launching "

    ''' <summary>
    ''' The general launcher starts at ItemTagModifyAction, and the modify launcher starts at
    ''' tag-type entry.
    ''' </summary>
    Private Sub LaunchItemTagsWizard()
        LaunchWizard(GetType(ItemTagModifyAction))
    End Sub

    Private Sub LaunchItemTagsWizardModify()
        LaunchWizard(GetType(ItemTagEnterItemTagTypes))
    End Sub

    Private Sub LaunchItemTagItemsWizardModify()
        LaunchWizard(GetType(ItemTagSelectItem))
    End Sub

    Friend Sub LaunchWizard(ByVal StartPage As Type)

        Using aero As New AeroWizard
            With aero
                .Title = "Item Tag"
                .HeaderImage = Wizards.Resources.ItemTags.Image.itemtag_48x48
                ' All tag preparation happens only when a concept is current. The Else branch
                ' opens concept selection without storing a NextPage.
                If WorkItem.Services.Get(Of ConceptService)().CurrentConcept IsNot Nothing Then
                    .Frame.SetSession("ConceptRef", WorkItem.Services.Get(Of ConceptService)().CurrentConcept)

                    ' Loads the tag types and clears both pending item lists in this order, before
                    ' Go. The pages then see fresh types and empty change lists.
                    WorkItem.Services.Get(Of ConceptService)().CurrentConcept.LoadItemTagTypes(False)
                    WorkItem.Services.Get(Of ConceptService)().CurrentConcept.DeleteItemTagItems.Clear(True)
                    WorkItem.Services.Get(Of ConceptService)().CurrentConcept.DirtyItemTagItems.Clear(True)

                    ' Example: with zero tag types, a request to start at ItemTagSelectItem opens
                    ' ItemTagEnterItemTagTypes instead. With one or more, AssignItemTagsOnly is
                    ' set to True and the item page opens.
                    If StartPage Is GetType(ItemTagSelectItem) Then
                        If WorkItem.Services.Get(Of ConceptService)().CurrentConcept.ItemTagTypes.Count = 0 Then
                            .Frame.Go(GetType(ItemTagEnterItemTagTypes))
                        Else
                            .Frame.WizardSession.Item("AssignItemTagsOnly") = True
                            .Frame.Go(StartPage)
                        End If
                    Else
                        .Frame.Go(StartPage)
                    End If

                Else
                    ' No start page is recorded here, unlike the other wizard commands.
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
