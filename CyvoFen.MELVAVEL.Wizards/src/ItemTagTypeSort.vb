Imports System.ComponentModel
Imports TorreTo.Shell.Wizard
Imports System.Globalization.CultureInfo
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data

''' <summary>
''' Wizard page that lets the user set the display order of the concept's item tag types, kept out
''' of the designer toolbox.
''' </summary>
<ToolboxItem(False)> _
Public Class ItemTagTypeSort

    ''' <summary>
    ''' Starts as SortOrder.None, so the first confirmed sort is ascending and the clicks alternate
    ''' after that.
    ''' </summary>
    Private m_SortOrder As SortOrder

#Region "Property"

    Private ReadOnly Property Concept() As Concept
        Get
            ' The concept is read from the wizard session under "ConceptRef" each time it is used,
            ' so every step works on the same shared object.
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

#End Region


    Private Sub ItemTagTypeSort_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' The list is rebuilt from the stored Numbers on every entry, so an order saved on leaving is
    ''' shown again when the user comes back.
    ''' </summary>
    Private Sub ItemTagTypeSort_WizardPageEnter(sender As Object, e As PageEventArgs) Handles Me.WizardPageEnter

        Me.SetPropertiesFromResource()

        ' get the itemtag types list
        Me.CreateList()

    End Sub


    Private Sub ItemTagTypeSort_WizardPageLeave(sender As Object, e As PageEventArgs) Handles Me.WizardPageLeave

        For Each itm As ListViewItem In Me.lvItemTagTypes.Items
            ' Each row's Tag holds the ID of its item tag type, which ties the row back to the
            ' concept's object.
            Dim itemtagtype As ItemTagType = Concept.ItemTagTypes.Where(Function(x) x.ID = CType(itm.Tag, Guid)).FirstOrDefault
            ' Numbers are 1-based positions, so the third row gets Number 3.
            itemtagtype.Number = (itm.Index + 1)
        Next

    End Sub

    'Handles the move up button
    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click

        If Me.lvItemTagTypes.SelectedItems.Count > 0 Then

            ' get the currently selected itemTagtype item
            Dim selInndex As Integer = Me.lvItemTagTypes.SelectedItems.Item(0).Index

            ' 0 means the element is at the top and cannot be moved up
            If Not selInndex = 0 Then
                ' get the currently selected itemTagtype item 
                Dim itm As ListViewItem = Me.lvItemTagTypes.Items(selInndex)
                ' remove it from the list and insert it back in again one place up
                Me.lvItemTagTypes.Items.RemoveAt(selInndex)
                Me.lvItemTagTypes.Items.Insert(selInndex - 1, itm)
            End If

            ' Return focus to the listview
            Me.lvItemTagTypes.Focus()
            Me.lvItemTagTypes.FocusedItem.Focused = False

        End If

    End Sub


    'Handles the move down button
    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click

        If Me.lvItemTagTypes.SelectedItems.Count > 0 Then

            ' get the currently selected itemTagtype item
            Dim selInndex As Integer = Me.lvItemTagTypes.SelectedItems.Item(0).Index

            ' count-1 means the element is at the very bottom and cannot be moved down
            If (selInndex < Me.lvItemTagTypes.Items.Count - 1) Then
                ' get the currently selected itemTagtype item 
                Dim itm As ListViewItem = Me.lvItemTagTypes.Items(selInndex)
                ' remove it from the list and insert it back in again one place down
                Me.lvItemTagTypes.Items.RemoveAt(selInndex)
                Me.lvItemTagTypes.Items.Insert(selInndex + 1, itm)
            End If

            ' Return focus to the listview
            Me.lvItemTagTypes.Focus()
            Me.lvItemTagTypes.FocusedItem.Focused = False

        End If
    End Sub


    Private Sub LnkSort_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LnkSort.LinkClicked


        Dim result As DialogResult = MessageBox.Show("Are you sure you want to sort the display order alphabetically?", "Managing Item Tag Types", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = Windows.Forms.DialogResult.Yes Then
            'Toggle the sort order each time the link is clicked.

            If m_SortOrder = SortOrder.Ascending Then
                ' The link text names the next sort, which is the opposite of the one just
                ' applied.
                m_SortOrder = SortOrder.Descending
                LnkSort.Text = "Sort Ascending"
            Else
                m_SortOrder = SortOrder.Ascending
                LnkSort.Text = "Sort Descending"
            End If

            'Set sort property
            Me.lvItemTagTypes.Sorting = m_SortOrder

            'Call sort
            Me.lvItemTagTypes.Sort()
        End If
        'Set sort to none to prevent Listview from sorting on load
        Me.lvItemTagTypes.Sorting = SortOrder.None

    End Sub

    'Handles the acual drag and drop code
    Private Sub lvItemTagTypes_DragDrop(sender As Object, e As DragEventArgs) Handles lvItemTagTypes.DragDrop

        If Me.lvItemTagTypes.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        'Determine the index of the item at e.X e.Y, the location where the items are dropped
        Dim targetPoint As Point = Me.lvItemTagTypes.PointToClient(New Point(e.X, e.Y))
        ' Dropping on empty space below the last row hits no item, so the drop is ignored.
        Dim targetItem As ListViewItem = Me.lvItemTagTypes.GetItemAt(targetPoint.X, targetPoint.Y)
        If targetItem Is Nothing Then
            Exit Sub
        End If
        Dim targIndex As Integer = targetItem.Index
        Dim arraySize As Integer = Me.lvItemTagTypes.SelectedItems.Count

        ' The selection is copied first because inserting and removing rows below changes
        ' SelectedItems while the loop runs.
        Dim itmz(arraySize) As ListViewItem
        Dim i As Integer
        For i = 0 To Me.lvItemTagTypes.SelectedItems.Count - 1
            itmz(i) = Me.lvItemTagTypes.SelectedItems(i)
        Next

        For i = 0 To Me.lvItemTagTypes.SelectedItems.Count - 1
            'Define the current listview item
            Dim itm As ListViewItem = itmz(i)
            'We'll try not moving our items directly onto the targetted element, 
            'as the targetted item gets moved down when a plain copy is dropped on it
            'rather than shuffled up like a drag between two other items would be.
            '
            Dim targIndexNew As Integer = targIndex
            ' Dropping an item on itself leaves the order unchanged.
            If targIndexNew = itm.Index Then Exit For

            ' The copy goes in before the original is removed. Moving down from 1 onto 3 inserts
            ' at 4, then removing row 1 leaves the copy at 3.
            If itm.Index < targIndexNew Then
                targIndexNew = targIndexNew + 1
            Else
                ' Moving up from 4 onto 1 inserts at 1, which pushes the original to 5 for
                ' removal, so the copy stays at 1.
                targIndexNew = targIndex + i
            End If

            'Make a copy of this listview item
            Dim newItem As ListViewItem = CType(itm.Clone, ListViewItem)
            'Insert it into the listview where we want it
            Me.lvItemTagTypes.Items.Insert(targIndexNew, newItem)

            'Ensure we're dropping in a copy as opposed to moving the element from A-B. 
            e.Effect = DragDropEffects.None

            'Remove the original 
            Me.lvItemTagTypes.Items.Remove(itm)
            'Update the selected items in the listview
            Me.lvItemTagTypes.Focus()
            Me.lvItemTagTypes.FocusedItem.Focused = False
        Next


    End Sub

    'Handles the case when the user is dragging over the listview items
    Private Sub lvItemTagTypes_DragEnter(sender As Object, e As DragEventArgs) Handles lvItemTagTypes.DragEnter
        For i As Integer = 0 To e.Data.GetFormats.Length - 1

            ' Only drags carrying a ListView selection, as started in ItemDrag, are accepted. Any
            ' other drag keeps Effect None and never reaches DragDrop.
            If e.Data.GetFormats(i).Equals("System.Windows.Forms.ListView+SelectedListViewItemCollection") Then
                e.Effect = DragDropEffects.Move
            End If

        Next
    End Sub

    'Handles when the user starts a list item drag
    Private Sub lvItemTagTypes_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles lvItemTagTypes.ItemDrag
        'Do the drag and drop, allowing moves
        Me.lvItemTagTypes.DoDragDrop(Me.lvItemTagTypes.SelectedItems, DragDropEffects.Move)
    End Sub

    'Populate the item tag types list
    Private Sub CreateList()
        'Set index = 0
        Dim indxNum As Integer = 0

        'Clear the listviews 
        Me.lvItemTagTypes.Sorting = SortOrder.None
        Me.lvItemTagTypes.Items.Clear()

        ' OrderBy is stable, so types with equal Numbers keep their stored sequence.
        For Each ItemTagType As ItemTagType In Me.Concept.ItemTagTypes.OrderBy(Function(x) x.Number)

            Dim lvItem As ListViewItem
            lvItem = Me.lvItemTagTypes.Items.Add(ItemTagType.Name)
            ' Index 0 is the only image loaded in SetPropertiesFromResource.
            lvItem.ImageIndex = 0
            lvItem.SubItems.Add(ItemTagType.Name)
            lvItem.Tag = ItemTagType.ID

            Me.lvItemTagTypes.SelectedItems.Clear()

        Next ItemTagType

        ' The designer sets the column width to 0, so this resize is what makes the names visible.
        Me.lvItemTagTypes.AutoResizeColumn(0, ColumnHeaderAutoResizeStyle.HeaderSize)
        Me.lvItemTagTypes.Focus()

        If Me.lvItemTagTypes.FocusedItem IsNot Nothing Then Me.lvItemTagTypes.FocusedItem.Focused = False
        ' The first row starts selected so the move buttons work at once.
        If Me.lvItemTagTypes.Items.Count > 0 Then Me.lvItemTagTypes.Items(0).Selected = True

    End Sub

    Private Sub SetPropertiesFromResource()
        Me.Title = "Set the Item Tag Type display order"
        Me.HeaderTitle = "Managing Item Tag Types"
        Me.NextPage = GetType(ItemTagSort)

        Dim itemTagImages As New ImageList
        itemTagImages.Images.Add(CyvoFen.MELVAVEL.Wizards.Resources.ItemTags.Image.itemtag_24x24)

        Dim oldImages As ImageList = Me.lvItemTagTypes.SmallImageList
        Me.lvItemTagTypes.SmallImageList = itemTagImages
        If oldImages IsNot Nothing Then oldImages.Dispose()
    End Sub

End Class
