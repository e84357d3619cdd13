' Wizard page where the user sets the display order of the item tags under each item tag type of
' the concept held in the wizard session. Entering the page sets the titles and the next page,
' then fills the type combo, whose selection handler rebuilds the list view from the tags ordered
' by Number. The user reorders rows with the up and down buttons, with drag and drop, or with an
' alphabetical sort link, and the list view itself holds the working order. That order is written
' back into each tag's Number, as row index plus one, when the type changes and when the page is
' left, so SelectedItemTagType must still name the type the rows came from.
Imports System.ComponentModel
Imports Cyvofen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.Resources
Imports TorreTo.Shell.Wizard

<ToolboxItem(False)> _
Public Class ItemTagSort
    ''' <summary>
    ''' Direction of the last alphabetical sort. The link click flips it, and changing the type
    ''' resets it to Descending so the next click sorts ascending.
    ''' </summary>
    Private m_SortOrder As SortOrder

    Private ReadOnly Property Concept() As Concept
        Get
            ' Read from the wizard session under ConceptRef on every access rather than cached by
            ' the page.
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    ''' <summary>
    ''' Read and written through the frame's session under SelectedItemTagType rather than held by
    ''' the page.
    ''' </summary>
    Private Property SelectedItemTagType() As ItemTagType
        Get
            Return Frame.GetSession(Of ItemTagType)("SelectedItemTagType")
        End Get
        Set(value As ItemTagType)
            Frame.WizardSession("SelectedItemTagType") = value
        End Set
    End Property

    Private Sub ItemTagSort_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill

    End Sub

    Private Sub ItemTagSort_WizardPageEnter(sender As Object, e As PageEventArgs) Handles MyBase.WizardPageEnter
        ' Runs before LoadData builds rows, since every row uses image index 0 of the image list
        ' set here.
        SetPropertiesFromResource()

        LoadData()
    End Sub

    Private Sub ItemTagSort_WizardPageLeave(sender As Object, e As PageEventArgs) Handles MyBase.WizardPageLeave

        ' Rows carry the tag ID in Tag, and each matching tag gets its row position as a 1-based
        ' Number, so the third row yields Number 3, which later loads order by.
        For Each item As ListViewItem In lvItemTags.Items
            ' set the item order
            SelectedItemTagType.ItemTags.Where(Function(x) x.ID = item.Tag).FirstOrDefault.Number = item.Index + 1
        Next

    End Sub

    Private Sub cmbItemTagType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbItemTagType.SelectedIndexChanged

        ' A negative index means nothing is selected, so only the selection is cleared.
        If cmbItemTagType.SelectedIndex >= 0 Then

            If Not cmbItemTagType.SelectedItem Is Nothing Then
                ' Saves the order shown for the previous type before switching. On the first
                ' selection after LoadData the list is empty, so nothing is written.
                For Each item As ListViewItem In lvItemTags.Items
                    ' set the item order
                    SelectedItemTagType.ItemTags.Where(Function(x) x.ID = item.Tag).FirstOrDefault.Number = item.Index + 1
                Next

                SelectedItemTagType = CType(cmbItemTagType.SelectedItem, ItemTagType)
                'set item/item tag flags
                Dim index As Integer = 0

                ' Turning Sorting off makes rows keep the Number order they are added in instead
                ' of being re-sorted by text.
                lvItemTags.Sorting = SortOrder.None

                lvItemTags.Items.Clear()

                For Each itemTag As ItemTag In SelectedItemTagType.ItemTags.OrderBy(Function(x) x.Number)

                    Dim item As ListViewItem = lvItemTags.Items.Add(itemTag.Name)
                    item.ImageIndex = 0
                    item.SubItems.Add(itemTag.Name)
                    ' The tag ID is what the write-back loops match on, so every row must carry
                    ' it.
                    item.Tag = itemTag.ID
                    lvItemTags.SelectedItems.Clear()

                    index += 1
                Next

                lvItemTags.AutoResizeColumn(0, ColumnHeaderAutoResizeStyle.HeaderSize)

                lvItemTags.Focus()
                ' Clears the focus rectangle left on a row after focusing the list.
                If lvItemTags.FocusedItem IsNot Nothing Then lvItemTags.FocusedItem.Focused = False
                ' Selecting the first row gives the up and down buttons a target straight away.
                If lvItemTags.Items.Count > 0 Then lvItemTags.Items(0).Selected = True
            End If
        Else
            lvItemTags.SelectedItems.Clear()
        End If

        m_SortOrder = SortOrder.Descending
        LnkSort.Text = "Sort Ascending"

    End Sub

    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        If lvItemTags.SelectedItems.Count > 0 Then
            ' Only the first selected row moves, and a row at index 0 is already at the top.
            Dim index As Integer = lvItemTags.SelectedItems(0).Index

            If index <> 0 Then
                Dim selectedItem As ListViewItem = lvItemTags.Items(index)

                ' Removing and then inserting at index minus one swaps the row with the one above,
                ' so index 2 goes to 1.
                lvItemTags.Items.RemoveAt(index)
                lvItemTags.Items.Insert(index - 1, selectedItem)
            End If

            lvItemTags.Focus()
            If lvItemTags.FocusedItem IsNot Nothing Then lvItemTags.FocusedItem.Focused = False
        End If
    End Sub


    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        If lvItemTags.SelectedItems.Count > 0 Then
            Dim index As Integer = lvItemTags.SelectedItems(0).Index

            ' The last row cannot move further down.
            If index < lvItemTags.Items.Count - 1 Then
                Dim selectedItem As ListViewItem = lvItemTags.Items(index)

                lvItemTags.Items.RemoveAt(index)
                lvItemTags.Items.Insert(index + 1, selectedItem)
            End If

            lvItemTags.Focus()
            If lvItemTags.FocusedItem IsNot Nothing Then lvItemTags.FocusedItem.Focused = False
        End If
    End Sub


    Private Sub LnkSort_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LnkSort.LinkClicked
        ' Each confirmed click flips between ascending and descending, and the link text names the
        ' direction the next click will apply.
        If MessageBox.Show("Are you sure you want to sort the display order alphabetically?", "Managing Item Tags", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            If m_SortOrder = SortOrder.Ascending Then
                m_SortOrder = SortOrder.Descending
                LnkSort.Text = "Sort Ascending"
            Else
                m_SortOrder = SortOrder.Ascending
                LnkSort.Text = "Sort Descending"
            End If

            lvItemTags.Sorting = m_SortOrder
            lvItemTags.Sort()
        End If

        ' Sorting is reset to None even when the user declines, so later inserts from the buttons
        ' and from drag and drop are not re-sorted automatically.
        lvItemTags.Sorting = SortOrder.None
    End Sub

    Private Sub lvItemTags_DragDrop(sender As Object, e As DragEventArgs) Handles lvItemTags.DragDrop
        If lvItemTags.SelectedItems.Count <> 0 Then

            'Returns the location of the mouse pointer in the ListView control.
            Dim p As Point = lvItemTags.PointToClient(New Point(e.X, e.Y))

            ' Obtain the item that is located at the specified location of the mouse pointer.
            Dim dragToItem As ListViewItem = lvItemTags.GetItemAt(p.X, p.Y)

            If dragToItem Is Nothing Then
                ' No item found, exit so we don't throw an exception   
                Exit Sub
            End If

            Dim dragIndex As Integer = dragToItem.Index

            Dim i As Integer = 0


            ' The selection is copied first because inserting and removing rows below changes
            ' SelectedItems while the loop runs.
            Dim dragItems(lvItemTags.SelectedItems.Count) As ListViewItem

            For i = 0 To lvItemTags.SelectedItems.Count - 1
                dragItems(i) = lvItemTags.SelectedItems(i)
            Next

            For i = 0 To lvItemTags.SelectedItems.Count - 1

                ' The indexes of the listview and the underlying list do not have to match.
                ' Depending on how you've sorted or how you build your list, you need to 
                ' adjust the insertion index based on the dragged items position in your list.
                Dim dragItem = dragItems(i)

                Dim itemIndex As Integer = dragIndex

                ' Dropping a row onto itself ends the whole move loop, not just this row.
                If itemIndex = dragItem.Index Then
                    ' Prevents dragging item on itself
                    ' for every item that makes up the selection.
                    Exit For
                ElseIf dragItem.Index < itemIndex Then
                    ' A row dragged downward goes one past the target so that, once its original
                    ' is removed, it lands on the target's slot: A onto C in A,B,C,D gives
                    ' A,B,C,A,D and then B,C,A,D.
                    itemIndex = itemIndex + 1
                Else
                    ' A row dragged upward goes to the target plus its position in the selection:
                    ' D onto B gives A,D,B,C,D and then A,D,B,C.
                    itemIndex = dragIndex + i
                End If

                ' Insert a copy in the specified location.
                Dim insertitem As ListViewItem = dragItem.Clone
                lvItemTags.Items.Insert(itemIndex, insertitem)

                ' Removes the item from the initial location 
                ' while the item is moving to the new location.
                e.Effect = DragDropEffects.None


                lvItemTags.Items.Remove(dragItem)

                lvItemTags.Focus()
                lvItemTags.FocusedItem.Focused = False
            Next

        End If
    End Sub


    Private Sub lvItemTags_DragEnter(sender As Object, e As DragEventArgs) Handles lvItemTags.DragEnter
        Dim i As Integer
        ' Move is allowed only when the data carries the ListView selected-items format that
        ' ItemDrag passes, so other drags keep the default effect and cannot drop.
        For i = 0 To e.Data.GetFormats().Length - 1

            If e.Data.GetFormats()(i).Equals("System.Windows.Forms.ListView+SelectedListViewItemCollection") Then

                e.Effect = DragDropEffects.Move
            End If
        Next

    End Sub

    Private Sub lvItemTags_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles lvItemTags.ItemDrag

        ' Set the drag-and-drop effects to move the item.
        lvItemTags.DoDragDrop(lvItemTags.SelectedItems, DragDropEffects.Move)

    End Sub

    Private Sub LoadData()

        cmbItemTagType.Items.Clear()
        ' Types are listed by Number and shown through their NumberName property.
        cmbItemTagType.Items.AddRange(Concept.ItemTagTypes.OrderBy(Function(x) x.Number).ToArray())
        cmbItemTagType.ValueMember = "ID"

        cmbItemTagType.DisplayMember = "NumberName"

        ' Clearing the rows first keeps the selection handler from writing stale rows into the
        ' stored type.
        lvItemTags.Items.Clear()
        ' Setting the index raises SelectedIndexChanged, which fills the list view for the first
        ' type.
        If cmbItemTagType.Items.Count > 0 Then cmbItemTagType.SelectedIndex = 0

        cmbItemTagType.Focus()
    End Sub

    Private Sub SetPropertiesFromResource()

        Title = "Set the Item Tag display order"
        HeaderTitle = "Managing Item Tags"
        NextPage = GetType(ItemTagSaveExit)

        ' A fresh image list is built on each page entry, and the previous one is disposed only
        ' after the list view no longer refers to it.
        Dim imageList As New ImageList()
        imageList.Images.Add(ItemTags.Image.itemtag_24x24)
        'assign imagelist to listview
        Dim oldImageList As ImageList = lvItemTags.SmallImageList
        lvItemTags.SmallImageList = imageList
        If oldImageList IsNot Nothing Then oldImageList.Dispose()
    End Sub

End Class
