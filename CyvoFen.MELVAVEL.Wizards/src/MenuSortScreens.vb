' Lets the user set the order in which a menu's screens are displayed, using a list view reordered
' by up/down buttons, drag-and-drop or an alphabetical sort. The menu and the wizard mode are read
' from the wizard frame's session under "MenuRef" and "WizardMode". Each time the page is entered,
' the list is rebuilt from Menu.Screens, with each item's Tag holding the screen's ID. On leaving,
' Menu.Screens is rebuilt in the list's current order by matching those IDs, so the page only
' writes back what its own list holds.
Imports Cyvofen.MELVAVEL.DataObjects

<System.ComponentModel.ToolboxItem(False)> _
Public Class MenuSortScreens
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    Private ReadOnly Property Menu() As DataObjects.Menu
        Get
            Return Frame.GetSession(Of DataObjects.Menu)("MenuRef")
        End Get
    End Property

    Private Sub MenuSortScreens_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub MenuSortScreens_WizardPageEnter(sender As Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetControlText()
        CreateList()
        SetNextPage()
    End Sub

    Private Sub MenuSortScreens_WizardPageLeave(sender As Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' The screens are snapshotted first because Menu.Screens is cleared before refilling, and
        ' each list item's Guid Tag is then looked up in this copy to re-add its screen in display
        ' order.
        Dim oScreens As New DataObjects.NamedTimestampedObjectList(Of DataObjects.Screen)
        Dim oScreen As DataObjects.Screen
        Dim item As ListViewItem

        For Each oScreen In Menu.Screens
            oScreens.Add(oScreen)
        Next

        Menu.Screens.Clear(False)

        For Each item In lvScreens.Items
            Menu.Screens.Add(oScreens.Item(CType(item.Tag, Guid)))
        Next
    End Sub

    Private Sub btnUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Dim selectedIndex As Integer
        Dim item As ListViewItem

        ' Only the first selected item moves; at index 0 it stays put, but focus handling still
        ' runs.
        If lvScreens.SelectedItems.Count > 0 Then
            selectedIndex = lvScreens.SelectedItems(0).Index
            If selectedIndex <> 0 Then
                item = lvScreens.Items.Item(selectedIndex)
                ' Remove then Insert at index minus one swaps the item with its upper neighbour,
                ' e.g. index 2 becomes index 1.
                lvScreens.Items.RemoveAt(selectedIndex)
                lvScreens.Items.Insert(selectedIndex - 1, item)
            End If

            lvScreens.Focus()
            lvScreens.FocusedItem.Focused = False
        End If
    End Sub

    Private Sub btnDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Dim selectedIndex As Integer
        ' With 3 items iLast is 2, so an item already at index 2 is left where it is.
        Dim iLast As Integer = lvScreens.Items.Count - 1
        Dim item As ListViewItem

        If lvScreens.SelectedItems.Count > 0 Then
            selectedIndex = lvScreens.SelectedItems(0).Index
            If selectedIndex < iLast Then
                item = lvScreens.Items.Item(selectedIndex)
                lvScreens.Items.RemoveAt(selectedIndex)
                lvScreens.Items.Insert(selectedIndex + 1, item)
            End If

            lvScreens.Focus()
            lvScreens.FocusedItem.Focused = False
        End If
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

    Private Sub LnkSort_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkSort.LinkClicked
        ' Static keeps the last direction between clicks; it starts as SortOrder.None, so the
        ' first confirmed sort is ascending and later ones alternate, with the link text naming
        ' the next direction.
        Static _menuResultsSortOrder As Windows.Forms.SortOrder

        If MessageBox.Show("Are you sure you want to sort the display order alphabetically?", String.Format("Managing '{0}'", Menu.Name), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            If _menuResultsSortOrder = Windows.Forms.SortOrder.Ascending Then
                _menuResultsSortOrder = Windows.Forms.SortOrder.Descending
                LnkSort.Text = "Sort Ascending"
            Else
                _menuResultsSortOrder = Windows.Forms.SortOrder.Ascending
                LnkSort.Text = "Sort Descending"
            End If
            lvScreens.Sorting = _menuResultsSortOrder
            lvScreens.Sort()
        End If
        ' Sorting is reset to None whether or not the user confirmed, so later Insert calls from
        ' the buttons or drag-and-drop place items at the given index instead of being re-sorted.
        lvScreens.Sorting = Windows.Forms.SortOrder.None
    End Sub

    Private Sub lvScreens_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvScreens.DragDrop

        Dim point As Point
        Dim destinationItem As ListViewItem
        Dim insertIndex As Integer
        Dim i As Integer
        Dim itemArray() As ListViewItem
        Dim indexCounter As Integer
        Dim currentItem As ListViewItem
        Dim newItem As ListViewItem

        If lvScreens.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        ' Drag coordinates are in screen space and must be converted before hit-testing; a drop on
        ' empty space does nothing.
        point = lvScreens.PointToClient(New Point(e.X, e.Y))
        destinationItem = lvScreens.GetItemAt(point.X, point.Y)
        If destinationItem Is Nothing Then Exit Sub
        insertIndex = destinationItem.Index

        ' The selection is copied first because removing items during the loop changes
        ' SelectedItems.
        ReDim itemArray(lvScreens.SelectedItems.Count)
        For i = 0 To lvScreens.SelectedItems.Count - 1
            itemArray(i) = lvScreens.SelectedItems(i)
        Next

        For i = 0 To lvScreens.SelectedItems.Count - 1
            currentItem = itemArray(i)
            indexCounter = insertIndex
            ' Dropping an item onto itself stops the whole move.
            If indexCounter = currentItem.Index Then Exit For
            ' An item above the target is inserted after it, since removing the original shifts
            ' everything up: an item at 1 dropped on 3 is inserted at 4 and ends at 3 once the
            ' original is removed. An item below the target goes to insertIndex plus its position
            ' in the selection, which keeps several dragged items in their order.
            If currentItem.Index < indexCounter Then
                indexCounter = indexCounter + 1
            Else
                indexCounter = insertIndex + i
            End If
            ' A clone is inserted before the original is removed, so the item is never missing
            ' from the list.
            newItem = CType(currentItem.Clone, ListViewItem)
            lvScreens.Items.Insert(indexCounter, newItem)
            e.Effect = DragDropEffects.None
            lvScreens.Items.Remove(currentItem)
            lvScreens.Focus()
            lvScreens.FocusedItem.Focused = False
        Next

    End Sub

    Private Sub lvScreens_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvScreens.DragEnter
        Dim i As Integer
        ' Move is allowed only when the data carries the format of a ListView selected-item
        ' collection, which is what ItemDrag passes; any other drag keeps its default effect.
        For i = 0 To e.Data.GetFormats.Length - 1
            If e.Data.GetFormats()(i).Equals("System.Windows.Forms.ListView+SelectedListViewItemCollection") Then
                e.Effect = DragDropEffects.Move
            End If
        Next
    End Sub

    Private Sub lvScreens_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lvScreens.ItemDrag
        lvScreens.DoDragDrop(lvScreens.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub CreateList()
        Dim lvItem As ListViewItem
        Dim oScreen As DataObjects.Screen
        Dim ix As Integer = 0

        ' Sorting is turned off so the items appear in the order of Menu.Screens.
        lvScreens.Sorting = Windows.Forms.SortOrder.None
        lvScreens.Items.Clear()

        For Each oScreen In Menu.Screens
            lvItem = lvScreens.Items.Add(oScreen.Name)
            lvItem.SubItems.Add(oScreen.Description)
            lvItem.Tag = oScreen.ID
            lvScreens.SelectedItems.Clear()
        Next

        ' Column 1 is sized to its header text.
        lvScreens.AutoResizeColumn(1, ColumnHeaderAutoResizeStyle.HeaderSize)
        lvScreens.Focus()
        If lvScreens.FocusedItem IsNot Nothing Then lvScreens.FocusedItem.Focused = False
        ' The first item is selected so the up and down buttons can act right away.
        If lvScreens.Items.Count > 0 Then lvScreens.Items(0).Selected = True

    End Sub

    Private Sub SetControlText()
        Me.Title = "Set the menu display order"

        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format("Managing '{0}'", Menu.Name)
        Else
            Me.HeaderTitle = String.Format("Adding '{0}'", Menu.Name)
        End If

        ' The help dialog belongs to the frame, so its title and text are set again on each entry
        ' to this page.
        Me.Frame.HelpDialog.Title = lnkHelp.Text
        Me.Frame.HelpDialog.HelpText = Resources.Menu.Text.MenuSortScreens_HelpText
    End Sub

    Private Sub SetNextPage()
        ' Either ManageType value leads to MenuSetScreenNumbers.
        If Frame.GetSession(Of MenuSelectManageAction.ManageType)("ManageType") = MenuSelectManageAction.ManageType.ManageScreens Then
            Me.NextPage = GetType(MenuSetScreenNumbers)
        Else
            Me.NextPage = GetType(MenuSetScreenNumbers)
        End If
    End Sub

End Class
