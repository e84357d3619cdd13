' Lets the user reorder the buttons of the modifier group held in the wizard session, then writes
' the chosen order back. When the page is entered it sets its titles, builds a temporary DataTable
' in the session and fills the grid, giving each row a fresh Guid that maps back to its
' ModifierGroupButton in the dictionary. The up and down buttons swap cell values between the
' selected row and its neighbour. When the page is left, each button's SequenceNumber is set from
' its grid position, and the group is re-sorted.
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects
Imports Cyvofen.MELVAVEL.Wizards.WizardUtilities

Public Class ModifierGroupSortModifiers
    Inherits SegoeUIWizardPage

    ''' <summary>
    ''' Keyed by the per-row Guid made in LoadData, so a grid row can find its ModifierGroupButton
    ''' after its cells have been swapped around.
    ''' </summary>
    Private m_ModifierGroupButtonDictionary As New Dictionary(Of Guid, ModifierGroupButton)

    Private ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property
    Private ReadOnly Property ModifierGroup() As ModifierGroup
        Get
            ' Read from the shared wizard session on each access, so it reflects whatever group
            ' the earlier pages stored there.
            Return Me.Frame.GetSession(Of ModifierGroup)("ModifierGroupRef")
        End Get
    End Property
    Private ReadOnly Property ButtonDict() As Dictionary(Of Guid, ModifierGroupButton)
        Get
            Return m_ModifierGroupButtonDictionary
        End Get
    End Property
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub ModifierGroupSortModifiers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill

        ' Also set on page enter, so the next page is fixed whether or not Load has run.
        SetNextPage()
    End Sub
    Private Sub ModifierGroupSortModifiers_WizardPageEnter(ByVal sender As Object, _
                                                           ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetControlText()
        ' The temp table must exist before the user can click up or down, because both handlers
        ' take NewRow from it to hold the neighbour's values during a swap.
        CreateTempDataTable()
        LoadData()
        SetNextPage()
    End Sub
    Private Sub ModifierGroupSortModifiers_WizardPageLeave(ByVal sender As Object, _
                                                           ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' Numbers are 1-based and come from each row's display position, not from the
        ' SequenceNumber cells.
        Dim sequenceNumber As Integer = 1


        For Each row As DataGridViewRow In dgvButtons.Rows
            ' The GenericId cell moves with its row's content during swaps, so the lookup finds
            ' the button that is now shown at this position.
            ButtonDict(CType(row.Cells(clmnGenericId.Index).Value, Guid)).SequenceNumber = sequenceNumber
            sequenceNumber += 1
        Next

        ' Runs only after every button has its new number, so the group is re-sorted on the
        ' complete order.
        ModifierGroup.Resort()
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        ' Does nothing with no selection or when the top row is selected, since there is no row
        ' above to swap with.
        If dgvButtons.SelectedRows.Count > 0 AndAlso dgvButtons.SelectedRows(0).Index <> 0 Then

            Dim tempRow As DataRow = Me.Frame.GetSession(Of DataTable)("Temp.DataTable").NewRow()

            With dgvButtons
                'Save items to temp
                tempRow("ButtonName") = .Rows(.SelectedRows(0).Index - 1).Cells(clmnButtonName.Index).Value
                tempRow("ModifierGroupButtonId") = .Rows(.SelectedRows(0).Index - 1).Cells(clmnModifierGroupButtonId.Index).Value
                tempRow("GenericId") = .Rows(.SelectedRows(0).Index - 1).Cells(clmnGenericId.Index).Value
                tempRow("ButtonDescription") = .Rows(.SelectedRows(0).Index - 1).Cells(clmnDescription.Index).Value
                ' This is the 1-based position of the selected row, which the row above's content
                ' will take after the swap.
                tempRow("SequenceNumber") = .SelectedRows(0).Index + 1

                'First row stuff
                .Rows(.SelectedRows(0).Index - 1).Cells(clmnButtonName.Index).Value = .SelectedRows(0).Cells(clmnButtonName.Index).Value
                .Rows(.SelectedRows(0).Index - 1).Cells(clmnModifierGroupButtonId.Index).Value = .SelectedRows(0).Cells(clmnModifierGroupButtonId.Index).Value
                .Rows(.SelectedRows(0).Index - 1).Cells(clmnGenericId.Index).Value = .SelectedRows(0).Cells(clmnGenericId.Index).Value
                .Rows(.SelectedRows(0).Index - 1).Cells(clmnDescription.Index).Value = .SelectedRows(0).Cells(clmnDescription.Index).Value
                ' For example, with index 2 selected, row 1 now shows the selected content with
                ' sequence 2, and row 2 then gets the old row-1 content with sequence 3.
                .Rows(.SelectedRows(0).Index - 1).Cells(clmnSequenceNumber.Index).Value = .SelectedRows(0).Index

                'Second row stuff
                .SelectedRows(0).Cells(clmnButtonName.Index).Value = tempRow("ButtonName")
                .SelectedRows(0).Cells(clmnModifierGroupButtonId.Index).Value = tempRow("ModifierGroupButtonId")
                .SelectedRows(0).Cells(clmnGenericId.Index).Value = tempRow("GenericId")
                .SelectedRows(0).Cells(clmnDescription.Index).Value = tempRow("ButtonDescription")
                .SelectedRows(0).Cells(clmnSequenceNumber.Index).Value = tempRow("SequenceNumber")

                ' Moves the selection onto the row that now holds the moved item, so repeated
                ' clicks keep moving the same button.
                .Rows(dgvButtons.SelectedRows(0).Index - 1).Selected = True

                .RefreshEdit()
            End With
        End If
    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        ' Does nothing when the last row is selected, since there is no row below.
        If dgvButtons.SelectedRows.Count > 0 AndAlso dgvButtons.SelectedRows(0).Index <> dgvButtons.Rows.Count - 1 Then
            Dim tempRow As DataRow = Me.Frame.GetSession(Of DataTable)("Temp.DataTable").NewRow()

            With dgvButtons
                'Save the entire row below to the top to temp
                tempRow("ButtonName") = .Rows(.SelectedRows(0).Index + 1).Cells(clmnButtonName.Index).Value
                tempRow("ModifierGroupButtonId") = .Rows(.SelectedRows(0).Index + 1).Cells(clmnModifierGroupButtonId.Index).Value
                tempRow("GenericId") = .Rows(.SelectedRows(0).Index + 1).Cells(clmnGenericId.Index).Value
                tempRow("ButtonDescription") = .Rows(.SelectedRows(0).Index + 1).Cells(clmnDescription.Index).Value
                ' The below row's content moves up to the selected position, whose 1-based number
                ' is index + 1.
                tempRow("SequenceNumber") = .SelectedRows(0).Index + 1

                'Second row stuff
                .Rows(dgvButtons.SelectedRows(0).Index + 1).Cells(clmnButtonName.Index).Value = .SelectedRows(0).Cells(clmnButtonName.Index).Value
                .Rows(dgvButtons.SelectedRows(0).Index + 1).Cells(clmnModifierGroupButtonId.Index).Value = .SelectedRows(0).Cells(clmnModifierGroupButtonId.Index).Value
                .Rows(dgvButtons.SelectedRows(0).Index + 1).Cells(clmnGenericId.Index).Value = .SelectedRows(0).Cells(clmnGenericId.Index).Value
                .Rows(dgvButtons.SelectedRows(0).Index + 1).Cells(clmnDescription.Index).Value = .SelectedRows(0).Cells(clmnDescription.Index).Value
                ' For example, with index 0 selected, row 1 gets the selected content with
                ' sequence 2, and row 0 gets the old row-1 content with sequence 1.
                .Rows(dgvButtons.SelectedRows(0).Index + 1).Cells(clmnSequenceNumber.Index).Value = .SelectedRows(0).Index + 2

                'First row stuff
                .SelectedRows(0).Cells(clmnButtonName.Index).Value = tempRow("ButtonName")
                .SelectedRows(0).Cells(clmnModifierGroupButtonId.Index).Value = tempRow("ModifierGroupButtonId")
                .SelectedRows(0).Cells(clmnGenericId.Index).Value = tempRow("GenericId")
                .SelectedRows(0).Cells(clmnDescription.Index).Value = tempRow("ButtonDescription")
                .SelectedRows(0).Cells(clmnSequenceNumber.Index).Value = tempRow("SequenceNumber")

                ' Moves the selection down with the moved item.
                .Rows(dgvButtons.SelectedRows(0).Index + 1).Selected = True

                .RefreshEdit()
            End With
        End If
    End Sub

    Private Sub LoadData()
        dgvButtons.Rows.Clear()

        For Each button As ModifierGroupButton In ModifierGroup.Modifiers
            ' Gives each grid row a new key rather than using the button's ID, and the dictionary
            ' is keyed on it.
            Dim g As Guid = Guid.NewGuid()
            With dgvButtons.Rows
                ' Values are added by position, so their order must match the grid's column order:
                ' name, button ID, generic key, sequence, description.
                .Add(button.Button.Name, button.ID, g, button.SequenceNumber, button.Button.Description)
            End With
            ButtonDict.Add(g, button)
        Next
    End Sub
    Private Sub CreateTempDataTable()
        ' Only its column schema is used, as a container for the values of one row during a swap;
        ' its rows are never added to the table.
        Dim tbl As New DataTable
        With tbl.Columns
            .Add("ButtonName")
            .Add("ModifierGroupButtonId", GetType(Guid))
            .Add("GenericId", GetType(Guid))
            .Add("SequenceNumber", GetType(Integer))
            .Add("ButtonDescription")
        End With

        ' Stored in the wizard session under the key that both swap handlers read.
        Me.Frame.WizardSession("Temp.DataTable") = tbl
    End Sub
    Private Sub SetNextPage()
        NextPage = GetType(ModifierGroupUpdateButtonSubscribers)
    End Sub
    Private Sub SetControlText()
        Title = "Set sequence ordering"
        ' Any mode other than modify is titled as adding a group.
        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format("Managing '{0}'", ModifierGroup.Name)
        Else
            HeaderTitle = String.Format("Adding '{0}'", ModifierGroup.Name)
        End If
    End Sub
End Class
