Imports System.Collections.Generic
Imports System.ComponentModel
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects


<ToolboxItem(False)> _
Public Class ItemTagEnterItemTagTypes
    Inherits WizardPage

#Region " Properties "

    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private Property ItemTagTypeNumbers() As Hashtable
        Get
            Return Frame.GetSession(Of Hashtable)("ItemTagTypeNumbers")
        End Get
        Set(ByVal value As Hashtable)
            Frame.WizardSession("ItemTagTypeNumbers") = value
        End Set
    End Property

#End Region

#Region " Control Events "

    Private Sub ItemTagEnterItemTagTypes_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
    End Sub

    Private Sub ItemTagEnterItemTagTypes_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResource()

        Me.lblErrorMessage.Visible = False

        LoadData()
    End Sub

    Private Sub ItemTagEnterItemTagTypes_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave
        For Each tagType As ItemTagType In Concept.ItemTagTypes
            ' The description is overwritten with the name every time the page is left.
            tagType.Description = tagType.Name
        Next

    End Sub

    Private Sub dgvItemTagTypes_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItemTagTypes.CellEndEdit

        Dim errorMessage As String = String.Empty

        ' insert a new one if there is none. if it is in deleted list, put it back.
        ' update existing ones, put tags back in deleted list. (userMustValidate = true)

        ' Get all the new item tag types
        Dim itemTagTypesToSave As New SortedDictionary(Of Integer, ItemTagType)
        For Each itt As ItemTagType In Concept.ItemTagTypes
            ' SortedDictionary.Add throws on a duplicate key, so every existing type must have a
            ' unique Number.
            itemTagTypesToSave.Add(itt.Number, itt)
        Next

        ' This will loop through each row on the grid, compare it to existing item tag types and
        ' update the collection if necessary
        For i As Integer = 1 To dgvItemTagTypes.Rows.Count
            ' Grid row i-1 holds tag type number i, and Cells(1) is the name column, so a row's
            ' position is its number.
            If dgvItemTagTypes.Rows(i - 1).Cells(1).Value IsNot Nothing AndAlso dgvItemTagTypes.Rows(i - 1).Cells(1).Value.ToString.Length > 0 Then

                ' This is an insert or edit
                If itemTagTypesToSave.ContainsKey(i) Then
                    ' We are already using that number, this must be an edit.
                    itemTagTypesToSave(i).Name = CStr(dgvItemTagTypes.Rows(i - 1).Cells(1).Value)
                Else
                    ' This is an insert
                    itemTagTypesToSave.Add(i, Concept.CreateItemTagType(CStr(dgvItemTagTypes.Rows(i - 1).Cells(1).Value), i))
                    Concept.ItemTagTypes.Add(itemTagTypesToSave(i))
                End If
            Else
                ' Name is blank.  This could be an invalid delete.
                If itemTagTypesToSave.ContainsKey(i) AndAlso (Concept.ID = Guid.Empty OrElse itemTagTypesToSave(i).ID = Guid.Empty) Then
                    ' Item tag type hasn't been saved yet, just remove it from the list.
                    itemTagTypesToSave.Remove(i)
                ElseIf itemTagTypesToSave.ContainsKey(i) Then
                    ' Item tag type already exists, put it back.
                    dgvItemTagTypes.Rows(i - 1).Cells(1).Value = itemTagTypesToSave(i).Name
                    errorMessage = "* You cannot remove item tag types that already exist."
                End If

            End If
        Next

        ' Clear and recreate Item tag collections in order
        Concept.ItemTagTypes.Clear(True)
        ' Re-adds the types in ascending number order so the collection follows the grid rows.
        For Each itt As ItemTagType In itemTagTypesToSave.Values
            Concept.ItemTagTypes.Add(itt)
        Next

        ' Make sure there are at least 10 empty rows.
        For i As Integer = dgvItemTagTypes.Rows.Count + 1 To Concept.ItemTagTypes.Count + 10
            ' The loop starts after the last existing row, so rows are only ever added. For
            ' example, with 12 rows and 3 types it adds row 13.
            dgvItemTagTypes.Rows.Add(i, "")
        Next

        ' If they are trying to save something weird, display the message.
        Me.lblErrorMessage.Text = errorMessage
        Me.lblErrorMessage.Visible = errorMessage.Length > 0

    End Sub

#End Region

#Region " Methods "

    Private Sub LoadData()
        ItemTagTypeNumbers = New Hashtable
        Me.dgvItemTagTypes.Rows.Clear()

        ' Create at least 10 empty rows
        For i As Integer = 1 To Concept.ItemTagTypes.Count + 10
            dgvItemTagTypes.Rows.Add(i, "")
        Next

        ' Quickly Load all of the used item tag type indicies into a hashtable
        If Concept.ItemTagTypes.Count > 0 Then

            ' The last type's Number is taken as the highest one, so the collection must already
            ' be sorted by number.
            For i As Integer = 1 To Concept.ItemTagTypes(Concept.ItemTagTypes.Count - 1).Number
                ItemTagTypeNumbers.Add(i, False)
            Next

            For Each itt As ItemTagType In Concept.ItemTagTypes
                If ItemTagTypeNumbers.ContainsKey(itt.Number) Then
                    ItemTagTypeNumbers(itt.Number) = True
                    ' The grid has Count + 10 rows, so a Number larger than that would index past
                    ' the last row.
                    dgvItemTagTypes.Rows(itt.Number - 1).Cells(1).Value = itt.Name
                End If
            Next
        End If

    End Sub

    Private Sub SetPropertiesFromResource()
        Me.Title = "Set up Item Tag Types"
        Me.HeaderTitle = "Managing Item Tag Types"
        Me.NextPage = GetType(ItemTagEnterItemTags)
    End Sub

    Public Overrides Function ValidateForm() As Boolean
        Dim result As Boolean = True
        Dim errorMessage As String = String.Empty

        Me.lblErrorMessage.Text = String.Empty

        If Not ValidateItemTagTypes(errorMessage) Then
            result = False
            Me.lblErrorMessage.Text &= errorMessage
        End If

        Me.lblErrorMessage.Visible = Not result

        Return result
    End Function

    Private Function ValidateItemTagTypes(ByRef strErrorMessage As String) As Boolean
        Dim isValid As Boolean = True
        ' This counts the concept's collection, which changes only when a cell edit ends, not the
        ' grid rows.
        If Concept.ItemTagTypes.Count < 1 Then
            strErrorMessage &= "* At least one item tag type must be entered."
            isValid = False
        End If
        Return isValid
    End Function

#End Region

End Class
