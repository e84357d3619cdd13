' Runs the concept wizard for three command names, each opening the dialog at a different first
' page. After an OK result it either makes the concept chosen in the wizard current or reassigns
' the existing current concept. The command name and work item are kept in fields set by the
' constructor rather than passed to the base class. Execute selects the branch from the lowercased
' name.
Imports CyvoFen.MELVAVEL.Wizards
Imports TorreTo.CompositeUI
Imports TorreTo.CompositeUI.Commands
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard


Public Class ConceptCommands
    Inherits Command

    ''' <summary>
    ''' The constructor sets both fields. The CommandName passed in must not be Nothing, since
    ''' Execute calls ToLower on it.
    ''' </summary>
    Dim m_CommandName As String = String.Empty
    Dim m_WorkItem As WorkItem = Nothing

    Sub New(ByVal CommandName As String, ByVal WorkItem As WorkItem)
        Me.m_CommandName = CommandName
        Me.m_WorkItem = WorkItem
    End Sub

    ''' <summary>
    ''' The base Execute runs first. A name matching none of the cases does nothing more, and no
    ''' dialog is shown.
    ''' </summary>
    Public Overrides Sub Execute(ByVal ParamArray args() As Object)
        MyBase.Execute(args)


        ' The match ignores case, so "Concepts.Manage" takes the same branch as "concepts.manage".
        Select Case Me.m_CommandName.ToLower
            Case "concepts"
                Using aerowizard As New AeroWizard

                    With aerowizard
                        .Title = Wizards.Resources.Concept.Text.ConceptWizardTitle
                        .HeaderImage = Wizards.Resources.Concept.Images.TaskImage

                        .Frame.Go(GetType(ConceptSelectAction)) ' when concepts menu item is selected goto to Action page


                        If .ShowDialog(TorreTo.Shell.Common.Functions.ParentForm) = DialogResult.OK Then
                            ' When the wizard sets SetToActive to True, the concept is found by
                            ' the Name of the ConceptRef object in the service's Concepts
                            ' collection. That instance then becomes current. The three branches
                            ' repeat this logic and differ only in the first page.
                            If .Frame.WizardSession("SetToActive") = True Then
                                Me.WorkItem.Services.Get(Of ConceptService).CurrentConcept = Me.WorkItem.Services.Get(Of ConceptService).Concepts(.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").Name)
                            Else
                                Me.WorkItem.Services.Get(Of ConceptService).CurrentConcept = Me.WorkItem.Services.Get(Of ConceptService).CurrentConcept ' refresh view
                            End If
                        End If
                    End With
                End Using

            ' Starts directly at concept selection rather than at the action page.
            Case "concepts.manage"

                Using aerowizard As New AeroWizard

                    With aerowizard
                        .Title = Wizards.Resources.Concept.Text.ConceptWizardTitle
                        .HeaderImage = Wizards.Resources.Concept.Images.TaskImage
                        .Frame.Go(GetType(ConceptSelectConcept))

                        If .ShowDialog(TorreTo.Shell.Common.Functions.ParentForm) = DialogResult.OK Then
                            If .Frame.WizardSession("SetToActive") = True Then
                                Me.WorkItem.Services.Get(Of ConceptService).CurrentConcept = Me.WorkItem.Services.Get(Of ConceptService).Concepts(.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").Name)
                            Else
                                Me.WorkItem.Services.Get(Of ConceptService).CurrentConcept = Me.WorkItem.Services.Get(Of ConceptService).CurrentConcept ' refresh view
                            End If
                        End If
                    End With


                End Using

            ' Starts at the create-action page, and the OK handling matches the other two cases.
            Case "concepts.add"

                Using aerowizard As New AeroWizard

                    With aerowizard
                        .Title = Wizards.Resources.Concept.Text.ConceptWizardTitle
                        .HeaderImage = Wizards.Resources.Concept.Images.TaskImage

                        .Frame.Go(GetType(ConceptSelectCreateAction))

                        If .ShowDialog(TorreTo.Shell.Common.Functions.ParentForm) = DialogResult.OK Then
                            If .Frame.WizardSession("SetToActive") = True Then
                                Me.WorkItem.Services.Get(Of ConceptService).CurrentConcept = Me.WorkItem.Services.Get(Of ConceptService).Concepts(.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").Name)
                            Else
                                Me.WorkItem.Services.Get(Of ConceptService).CurrentConcept = Me.WorkItem.Services.Get(Of ConceptService).CurrentConcept ' refresh view
                            End If
                        End If
                    End With
                End Using

        End Select

    End Sub

    ''' <summary>
    ''' Read-only access to the work item stored at construction, used to reach ConceptService.
    ''' </summary>
    Private ReadOnly Property WorkItem() As WorkItem
        Get
            Return m_WorkItem
        End Get
    End Property


End Class
