Imports System.Text
Imports System.ComponentModel
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell.Wizard

<ToolboxItem(False)> _
Public Class ItemTagEnterItemTags
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region "Declarations"

#End Region

#Region "Properties"

    Private ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

#End Region

#Region "Form Events"

    Private Sub ItemTagEnterItemTags_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        ' Validate data on this page.
        Me.MustValidateForm = True
    End Sub

    Private Sub ItemTagEnterItemTags_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.SetPropertiesFromResource()
        Me.lblErrorMessage.Visible = False
        Me.LoadData()
    End Sub

    Private Sub ItemTagEnterItemTags_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave
        ' This commits a pending cell edit, so CellEndEdit runs before the cleanup below.
        Me.dgvItemTags.EndEdit()
        ' Keying by Number puts the kept tags back in number order. Add throws if two kept tags
        ' share a number.
        Dim tempItemTags As New SortedDictionary(Of Integer, ItemTag)
        For Each itt As ItemTagType In Me.Concept.ItemTagTypes
            ' Clean up empty item tags.
            tempItemTags.Clear()
            For Each itemTag As ItemTag In itt.ItemTags
                ' Nothing slots and blank or whitespace names are dropped here. This also removes
                ' the padding slots added on selection.
                If itemTag IsNot Nothing AndAlso Len(itemTag.Name.Trim) > 0 Then
                    itemTag.Description = itemTag.Name
                    tempItemTags.Add(itemTag.Number, itemTag)
                End If
            Next
            ' Replace the existing item tags with the new ones.
            itt.ItemTags.Clear(False)
            itt.ItemTags.AddRange(tempItemTags.Values)
        Next
    End Sub

    Private Sub cmbItemTagType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbItemTagType.SelectedIndexChanged
        If Me.cmbItemTagType.SelectedIndex < 0 Then
            Me.dgvItemTags.Rows.Clear()
        Else
            If Me.cmbItemTagType.SelectedItem IsNot Nothing Then
                Dim itemTagType As ItemTagType = DirectCast(Me.cmbItemTagType.SelectedItem, ItemTagType)
                With Me.dgvItemTags
                    .Rows.Clear()
                    ' Rows are numbered from 1, with ten blank rows after the existing tags or the
                    ' highest tag number, whichever is larger. Three tags give rows 1 to 13.
                    Dim lastRow As Integer = Math.Max(itemTagType.ItemTags.Count, itemTagType.ItemTags.Where(Function(t) t IsNot Nothing).Select(Function(t) t.Number).DefaultIfEmpty(0).Max())
                    For i As Integer = 1 To lastRow + 10
                        .Rows.Add(i, "")
                    Next
                    'Populate up to ten extra item tags than we currently have defined.
                    Dim itemTagList As New NamedTimestampedObjectList(Of ItemTag)
                    If itemTagType.ItemTags.Count < .RowCount Then
                        ' VB sizes an array by its upper bound, so this holds one empty slot per
                        ' grid row. Slots without a tag stay Nothing.
                        Dim tempTags(.RowCount - 1) As ItemTag
                        itemTagList.AddRange(tempTags)
                        For Each itemTag As ItemTag In itemTagType.ItemTags
                            If itemTag IsNot Nothing AndAlso itemTag.Number > 0 Then
                                ' Each tag goes in the slot at Number - 1, so a tag's list index
                                ' matches its grid row. CellEndEdit depends on this when it
                                ' indexes ItemTags by row.
                                itemTagList(itemTag.Number - 1) = itemTag
                            End If
                        Next
                        itemTagType.ItemTags.Clear(True)
                        itemTagType.ItemTags.AddRange(itemTagList)
                    Else
                        itemTagList = itemTagType.ItemTags
                    End If
                    For Each itemTag As ItemTag In itemTagList
                        If itemTag IsNot Nothing Then
                            ' The row is found by tag number, not by list position.
                            .Rows(itemTag.Number - 1).Cells(1).Value = itemTag.Name
                            .Rows(itemTag.Number - 1).Cells(1).Tag = itemTag
                        End If
                    Next
                    ' Rows are only added or removed in code, so the grid and ItemTags stay the
                    ' same length.
                    .AllowUserToAddRows = False
                    .AllowUserToDeleteRows = False
                End With
            End If
        End If
    End Sub

    Private Sub dgvItemTags_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItemTags.CellEndEdit
        If e.ColumnIndex = 1 Then
            Dim s As String = String.Empty
            Dim itemTagRow As DataGridViewRow = dgvItemTags.Rows(e.RowIndex)
            Dim itemTagType As ItemTagType = DirectCast(cmbItemTagType.SelectedItem, ItemTagType)
            ' The cell already holds a tag and has text, so this is a rename of that tag.
            If itemTagRow.Cells(1).Tag IsNot Nothing AndAlso itemTagType.ItemTags(e.RowIndex) IsNot Nothing AndAlso Not itemTagRow.Cells(1).Value Is Nothing AndAlso itemTagRow.Cells(1).Value.ToString.Length > 0 Then
                ' If the item tag tag exists and the value in the cell has changed,
                ' then update the item tag name
                itemTagType.ItemTags(e.RowIndex).Name = itemTagRow.Cells(1).Value
            ElseIf Not itemTagRow.Cells(1).Value Is Nothing AndAlso itemTagRow.Cells(1).Value.ToString.Length > 0 Then
                ' If the item tag is being added then add it
                itemTagRow.Cells(1).Tag = itemTagType.CreateItemTag(itemTagRow.Cells(1).Value, e.RowIndex + 1)
                ' The new tag goes in the list slot for its row, numbered row + 1.
                itemTagType.ItemTags(e.RowIndex) = itemTagRow.Cells(1).Tag
            Else
                ' Only remove item tags if the concept and/or item tag have not been saved yet.
                If (Me.Concept.ID = Guid.Empty Or itemTagType.ID = Guid.Empty) AndAlso _
                        itemTagRow.Cells(1).Tag IsNot Nothing Then
                    ' Nothing is saved yet for the concept or this type, so the slot is simply
                    ' emptied.
                    itemTagType.ItemTags(e.RowIndex) = Nothing
                ElseIf itemTagRow.Cells(1).Tag IsNot Nothing Then
                    ' If the item tag needs to be deleted then set the name equal to the original value. 
                    ' We can not delete a tag that already exists from this wizard.
                    If DirectCast(itemTagRow.Cells(1).Tag, ItemTag).ID <> Guid.Empty Then
                        ' A saved tag, shown by a non-empty ID, cannot be cleared here. The cell
                        ' text is put back to the tag's name.
                        itemTagRow.Cells(1).Value = itemTagRow.Cells(1).Tag.Name
                        s = "* You cannot remove item tags that already exist."
                    Else
                        itemTagType.ItemTags(e.RowIndex) = Nothing
                    End If
                End If
            End If
            ' Add a row
            Me.dgvItemTags.Rows.Add(Me.dgvItemTags.RowCount + 1, "")
            ' This pairs with the row added above, so every edit grows the grid and the list by
            ' one. The blank tags are dropped when the page is left.
            itemTagType.ItemTags.Add(New ItemTag)
            ' Show the error label
            Me.lblErrorMessage.Text = s
            ' An empty message hides the label and clears any earlier error.
            Me.lblErrorMessage.Visible = s.Length > 0
        End If
    End Sub

#End Region

#Region "Methods"

    Private Sub SetPropertiesFromResource()
        ' Hide the error label until it is needed.
        Me.lblErrorMessage.Visible = False
        ' Don't let the user delete rows confusing the user.
        Me.dgvItemTags.AllowUserToDeleteRows = False
        ' Set page title.
        Me.Title = "Set up Item Tags"
        Me.HeaderTitle = "Managing Item Tags"
        ' Set the NextPage property.
        Me.NextPage = GetType(ItemTagSaveExit)
    End Sub

    Private Sub LoadData()
        Me.cmbItemTagType.Items.Clear()
        ' Types are listed by Number, so index 0 is the lowest-numbered type.
        Me.cmbItemTagType.Items.AddRange(Me.Concept.ItemTagTypes.OrderBy(Function(x) x.Number).ToArray)
        Me.cmbItemTagType.ValueMember = "ID"
        Me.cmbItemTagType.DisplayMember = "NumberName"
        Me.dgvItemTags.Rows.Clear()
        ' This raises SelectedIndexChanged, which fills the grid for the first type.
        Me.cmbItemTagType.SelectedIndex = 0
        Me.cmbItemTagType.Focus()
    End Sub

    Private Sub CleanItemTags(ByVal selectedItemTagType As ItemTagType)
        Dim itemTagList As New NamedTimestampedObjectList(Of ItemTag)
        For Each itemTag As ItemTag In selectedItemTagType.ItemTags
            If itemTag IsNot Nothing Then
                ' Only add the item tag if the name is not empty.
                If itemTag.Name.Length > 0 Then
                    itemTagList.Add(itemTag)
                End If
            End If
        Next
        selectedItemTagType.ItemTags.Clear(True)
        selectedItemTagType.ItemTags.AddRange(itemTagList)
    End Sub

#End Region

#Region "Validation"

    Public Overrides Function ValidateForm() As Boolean
        Dim isValid As Boolean = True
        Dim sb As New StringBuilder

        Me.lblErrorMessage.Text = String.Empty

        ' Validate that all item tag types have item tags defined.
        If Not IsItemTagDefined(sb) Then
            isValid = False
        End If

        Me.lblErrorMessage.Text = sb.ToString
        Me.lblErrorMessage.Visible = (Me.lblErrorMessage.Text.Length > 0)

        Return isValid
    End Function

    ''' <summary> 
    ''' Validates that all Item Tag Types have an item tag defined.
    ''' </summary> 
    ''' <returns>True if all items tag types have an item tag defined 
    '''          and False otherwise.</returns>
    ''' <remarks>This becomes a problem when the user creates a new item tag type
    ''' and does not switch to this step before trying to save.  For existing
    ''' concepts there would not necessarily be a problem.  However, it seems better
    ''' to force this nonetheless.
    ''' </remarks>
    Private Function IsItemTagDefined(ByRef sbError As StringBuilder) As Boolean
        Dim isValid As Boolean = True
        For Each itt As ItemTagType In Me.Concept.ItemTagTypes
            ' One empty type fails the page, but every type is still checked so that all messages
            ' are gathered.
            If itt.ItemTags.Count < 1 Then
                sbError.AppendLine(String.Format("* '{0}' requires at least one item tag to be defined.", itt.Name))
                ' This reloads the grid for the type selected in the combo, which may not be itt.
                Me.cmbItemTagType_SelectedIndexChanged(New Object(), New EventArgs)
                isValid = False
            End If
        Next itt
        Return isValid
    End Function

#End Region

End Class
