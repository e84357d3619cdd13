' Lets the user tick which items carry a chosen item tag, as one page of a wizard. On entering the
' page a background worker loads the item table, adds an image column and an ItemTag flag column,
' and the completed handler binds the result to the grid. It then fills the tag type combo, whose
' selection fills the tag combo, whose selection stores the tag in the wizard session and sets
' every row's flag from Concept.ItemTagItems. Ticking or unticking a row's box updates three
' collections on Concept: assigned, dirty and deleted tag-item pairs. The search text, four radio
' buttons and an advanced search form all set the grid's row filter, after which the select-all
' header cell is rebuilt.
Option Infer Off
Option Explicit On

Imports System.Windows.Forms.DataGridView
Imports TorreTo.Shell
Imports Cyvofen.MELVAVEL.DataObjects
Imports System.ComponentModel
Imports TorreTo.Data

<ToolboxItem(False)>
Public Class ItemTagSelectItem
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region " Member Variables "
    ''' <summary>
    ''' Created by the advanced search link and disposed when the page is left, so at most one
    ''' instance is kept here.
    ''' </summary>
    Private m_AdvancedSearchForm As ItemAdvancedSearchForm = Nothing
    Private m_CurrentPriceTierId As Guid = Guid.Empty
    Private m_FirstPriceTierId As Guid = Guid.Empty
    Private m_FormLoading As Boolean = False
    Private m_PriceView As System.Data.DataView
    Private m_PriceView1 As System.Data.DataView
    ''' <summary>
    ''' Each grid row's Image cell refers to one of these two shared bitmaps, so they are disposed
    ''' only when the page itself is disposed.
    ''' </summary>
    Private m_secure_green_16x16 As Bitmap = New Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.Shields.secure_green_16x16)
    Private m_secure_yellow_16x16 As Bitmap = New Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.Shields.secure_yellow_16x16)
    ''' <summary>
    ''' Loads the item table off the UI thread each time the page is entered; RunWorkerCompleted
    ''' binds the result on the UI thread.
    ''' </summary>
    Private WithEvents bw As BackgroundWorker = New BackgroundWorker()
    ''' <summary>
    ''' Grid column index that UpdateCheckBoxHeader gives the select-all header cell, so it must
    ''' match the grid's column order after binding.
    ''' </summary>
    Private Const _CheckBoxColumnIndex As Integer = 12

#End Region

#Region " Properties "

    ''' <summary>
    ''' Kept in the frame's wizard session under "ConceptRef" rather than in a field, so the value
    ''' lives with the session and not with this page instance.
    ''' </summary>
    Private Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
        Set(ByVal value As Concept)
            Frame.WizardSession("ConceptRef") = value
        End Set
    End Property

    ''' <summary>
    ''' Set when a tag is chosen in cmbItemTag; CellValueChanged reads its ID for every pair it
    ''' records, so a tag must be chosen before any box is ticked.
    ''' </summary>
    Private Property SelectedItemTag() As ItemTag
        Get
            Return Frame.GetSession(Of ItemTag)("SelectedItemTag")
        End Get
        Set(ByVal value As ItemTag)
            Frame.WizardSession("SelectedItemTag") = value
        End Set
    End Property

#End Region

#Region " Load / Enter / Leave "

    Private Sub ItemTagSelectItem_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Cursor = Cursors.WaitCursor
        Dock = DockStyle.Fill

        ' Reset all of our global, cached information
        Concept.ItemTagItems = Nothing
        ' All three collections are cleared when the page loads, before any box can be ticked and
        ' recorded.
        Concept.DeleteItemTagItems = Nothing
        Concept.DirtyItemTagItems = Nothing
    End Sub

    Private Sub ItemTagSelectItem_WizardPageEnter(sender As Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Cursor = Cursors.WaitCursor
        ' The grid stays hidden until the worker's result is bound, so no stale rows show while
        ' loading.
        dgvSearchResults.Visible = False

        SetPropertiesFromResource()

        ' Lets the wait cursor and the hidden grid paint before the load starts.
        System.Windows.Forms.Application.DoEvents()
        bw.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Closes the advanced search form with the page so its FilterChanged handler no longer reaches
    ''' this grid.
    ''' </summary>
    Private Sub ItemTagSelectItem_WizardPageLeave(sender As Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        If m_AdvancedSearchForm IsNot Nothing Then
            m_AdvancedSearchForm.Dispose()
            m_AdvancedSearchForm = Nothing
        End If
    End Sub

#End Region

#Region " Background Worker Methods "

    Private Sub bw_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bw.DoWork
        ' Perform your time consuming code here.  Do not update the UI.
        Dim dt As DataTable = Concept.GetItemTableForItemTags()

        ' The ItemTag column has no values yet; they are filled only once a tag is picked in
        ' cmbItemTag.
        dt.TableName = "Items"

        dt.Columns.Add("Image", GetType(Bitmap))
        dt.Columns.Add("ItemTag", GetType(Boolean))

        ' Green shield for an active item, yellow for a disabled one, taken from the Disabled
        ' column.
        For Each dr As DataRow In dt.Rows
            dr("Image") = GetImage(CBool(dr("Disabled")))
        Next

        ' The view travels to bw_RunWorkerCompleted through e.Result, so the grid is only touched
        ' on the UI thread.
        e.Result = New DataView(dt)

    End Sub

    ''' <summary>
    ''' On error the grid keeps whatever source it had and the combos are not reloaded; the message
    ''' is the only result.
    ''' </summary>
    Private Sub bw_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bw.RunWorkerCompleted
        ' Update the UI
        If e.Error IsNot Nothing Then
            Cursor = Cursors.Default
            dgvSearchResults.Visible = True
            MessageBox.Show(e.Error.Message, Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' The previous view is disposed before rebinding, so entering the page again does not keep
        ' the old one.
        If dgvSearchResults.DataSource IsNot Nothing Then
            DirectCast(dgvSearchResults.DataSource, DataView).Dispose()
            dgvSearchResults.DataSource = Nothing
        End If

        dgvSearchResults.DataSource = e.Result

        FormatGrid()
        ' Must follow the binding: selecting the first tag type cascades to
        ' cmbItemTag_SelectedIndexChanged, which reads the grid's DataSource table.
        LoadComboBoxes()

        Cursor = Cursors.Default
        dgvSearchResults.Visible = True

        System.Windows.Forms.Application.DoEvents()
    End Sub

#End Region

#Region " Event Methods "

    ''' <summary>
    ''' The filter is rebuilt on every keystroke, not when typing ends.
    ''' </summary>
    Private Sub txtSearchWords_TextChanged(sender As Object, e As System.EventArgs) Handles txtSearchWords.TextChanged
        ApplyFilter()
    End Sub

    Private Sub rbAll_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbAll.CheckedChanged
        ' CheckedChanged fires on both the button being cleared and the one being set; testing
        ' Checked makes each switch apply the filter once.
        If rbAll.Checked Then
            ApplyFilter()
        End If
    End Sub

    ' Handles newly added radio button
    Private Sub rbSelected_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbSelected.CheckedChanged
        If rbSelected.Checked Then
            ApplyFilter()
        End If
    End Sub

    Private Sub rbEnabled_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbEnabled.CheckedChanged
        If rbEnabled.Checked Then
            ApplyFilter()
        End If
    End Sub

    Private Sub rbDisabled_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbDisabled.CheckedChanged
        If rbDisabled.Checked Then
            ApplyFilter()
        End If
    End Sub

    Private Sub lnkAdvancedSearch_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdvancedSearch.LinkClicked
        ' A new form is made only if none exists or the last one has been hidden, so clicking
        ' again while it shows does nothing.
        If m_AdvancedSearchForm Is Nothing OrElse m_AdvancedSearchForm.Visible = False Then
            m_AdvancedSearchForm = New ItemAdvancedSearchForm(Me.Concept, txtSearchWords.Text)
            m_AdvancedSearchForm.Location = Me.ParentForm.Location
            m_AdvancedSearchForm.Show(Me.ParentForm)
            ' The form's FilterChanged event is bound to the ApplyFilter overload that takes a
            ' filter string.
            AddHandler m_AdvancedSearchForm.FilterChanged, AddressOf ApplyFilter
        End If
    End Sub

    Private Sub cmbItemTagType_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbItemTagType.SelectedIndexChanged
        Cursor = Cursors.WaitCursor

        ' Refills the tag list with only the tags of the chosen type; selecting index 0 then
        ' raises cmbItemTag_SelectedIndexChanged, so the type needs at least one tag.
        If cmbItemTagType.SelectedItem IsNot Nothing Then
            Dim itemTagType As Cyvofen.MELVAVEL.DataObjects.ItemTagType = DirectCast(cmbItemTagType.SelectedItem, Cyvofen.MELVAVEL.DataObjects.ItemTagType)

            cmbItemTag.Items.Clear()

            cmbItemTag.Items.AddRange(itemTagType.ItemTags.ToArray())
            cmbItemTag.ValueMember = "ID"
            cmbItemTag.DisplayMember = "NumberName"
            cmbItemTag.SelectedIndex = 0
            cmbItemTag.Focus()
        End If

        Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub cmbItemTag_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbItemTag.SelectedIndexChanged
        Cursor = Cursors.WaitCursor

        If cmbItemTag.SelectedItem IsNot Nothing Then
            ' The chosen tag goes into the wizard session, where CellValueChanged and
            ' IsTagAssigned's callers read its ID.
            SelectedItemTag = DirectCast(cmbItemTag.SelectedItem, Cyvofen.MELVAVEL.DataObjects.ItemTag)

            ' Update the table's "ItemTag" field for each row
            Dim dt As DataTable = DirectCast(dgvSearchResults.DataSource, DataView).Table

            For Each dr As DataRow In dt.Rows
                ' Each row's flag is recomputed against Concept.ItemTagItems for the new tag, so
                ' switching tags shows that tag's assignments.
                dr("ItemTag") = IsTagAssigned(CType(dr("ItemId"), Guid), SelectedItemTag.ID)
            Next
        End If

        ' Reapplied even if no tag is selected, since the Selected filter depends on the ItemTag
        ' column just rewritten.
        ApplyFilter()

        Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ' Under "Selected" an unticked row leaves the view as its value is set. Mono's grid then raises no
    ' CellValueChanged for it and commits the box again into the rows that move up. The row is held
    ' in an edit from here until the grid's edit has ended, and leaves the view only then.
    Private Sub dgvSearchResults_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvSearchResults.CellBeginEdit
        DirectCast(dgvSearchResults.Rows(e.RowIndex).DataBoundItem, DataRowView).BeginEdit()
    End Sub

    Private Sub dgvSearchResults_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSearchResults.CellEndEdit
        ' Committing the row's edit is what lets the view's filter act on the new value, after the
        ' grid has finished its own edit.
        DirectCast(dgvSearchResults.Rows(e.RowIndex).DataBoundItem, DataRowView).EndEdit()
    End Sub

    Private Sub dgvSearchResults_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchResults.CellValueChanged
        dgvSearchResults.SuspendLayout()

        ' Header row changes (index -1) and other columns are ignored; only the ItemTag box
        ' records anything.
        If e.RowIndex <> -1 AndAlso e.ColumnIndex = dgvSearchResults.Columns("ItemTag").Index Then
            If Frame.WizardSession Is Nothing Then
                Return
            End If

            ' Each collection is put into the session only if its key is missing, so an existing
            ' entry is never replaced.
            If Not Frame.WizardSession.ContainsKey(SessionVariables.ConceptItemTagItems) Then
                Frame.WizardSession(SessionVariables.ConceptItemTagItems) = Concept.ItemTagItems
            End If

            If Not Frame.WizardSession.ContainsKey(SessionVariables.ConceptDeleteItemTagItems) Then
                Frame.WizardSession(SessionVariables.ConceptDeleteItemTagItems) = Concept.DeleteItemTagItems
            End If

            If Not Frame.WizardSession.ContainsKey(SessionVariables.ConceptDirtyItemTagItems) Then
                Frame.WizardSession(SessionVariables.ConceptDirtyItemTagItems) = Concept.DirtyItemTagItems
            End If

            Dim itemId As Guid = DirectCast(dgvSearchResults.Rows(e.RowIndex).Cells(0).Value, Guid)  'Now that this is databound, index 0 is ID field
            Dim itemTagId As Guid = SelectedItemTag.ID

            ' Worked example for item A and tag T: ticking adds (A,T) to ItemTagItems and
            ' DirtyItemTagItems and removes it from DeleteItemTagItems; unticking reverses this,
            ' and ticking again restores it.
            If CBool(dgvSearchResults.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) = True Then
                'If the ID isn't already in the list, add it.
                If Not Concept.ItemTagItems.Where(Function(i) i.ItemID = itemId).Where(Function(t) t.ItemTagID = itemTagId).Any Then
                    Concept.ItemTagItems.Add(New ItemTagItem With {.ItemTagID = itemTagId, .ItemID = itemId})
                End If

                ' The Where checks keep each list free of duplicate pairs when a box is ticked
                ' more than once.
                If Not Concept.DirtyItemTagItems.Where(Function(i) i.ItemID = itemId).Where(Function(t) t.ItemTagID = itemTagId).Any Then
                    Concept.DirtyItemTagItems.Add(New ItemTagItem With {.ItemTagID = itemTagId, .ItemID = itemId})
                End If

                'In case this was previously deleted, remove it from the deleted collection
                Dim dels = Concept.DeleteItemTagItems.Where(Function(i) i.ItemID = itemId).Where(Function(t) t.ItemTagID = itemTagId).ToList()

                For Each d As ItemTagItem In dels
                    Concept.DeleteItemTagItems.Remove(d)
                Next

            Else
                'Remove this range from items to add
                If Concept.ItemTagItems.Where(Function(i) i.ItemID = itemId).Where(Function(t) t.ItemTagID = itemTagId).Any Then
                    ' Reached only when the pair is currently assigned; unticking a pair not in
                    ' ItemTagItems changes none of the three lists.
                    Dim dels = Concept.ItemTagItems.Where(Function(i) i.ItemID = itemId).Where(Function(t) t.ItemTagID = itemTagId).ToList()
                    For Each d As ItemTagItem In dels
                        Concept.ItemTagItems.Remove(d)
                    Next

                    Dim dirtyDels = Concept.DirtyItemTagItems.Where(Function(i) i.ItemID = itemId).Where(Function(t) t.ItemTagID = itemTagId).ToList()
                    For Each d As ItemTagItem In dirtyDels
                        Concept.DirtyItemTagItems.Remove(d)
                    Next

                    ' The pair is marked for deletion at most once, however often it is unticked.
                    If Not Concept.DeleteItemTagItems.Where(Function(i) i.ItemID = itemId).Where(Function(t) t.ItemTagID = itemTagId).Any Then
                        Concept.DeleteItemTagItems.Add(New ItemTagItem With {.ItemTagID = itemTagId, .ItemID = itemId})
                    End If
                End If
            End If
        End If

        dgvSearchResults.ResumeLayout()
        ' No DoEvents here: Mono's grid raises this as it commits a box on the press of the next click,
        ' and the release handled here ticked the next box outside an edit, so its tick was never saved.
    End Sub

#End Region

#Region " Data Methods "

    ''' <summary>
    ''' Scans ItemTagItems for a pair with both IDs; the tag combo calls this once per row, so the
    ''' cost grows with rows times assigned pairs.
    ''' </summary>
    Private Function IsTagAssigned(itemId As Guid, itemTagId As Guid) As Boolean
        ' Check if this tag and this item is assigned
        Return Concept.ItemTagItems.Where(Function(i) i.ItemID = itemId).Where(Function(t) t.ItemTagID = itemTagId).Any()
    End Function

#End Region

#Region " UI Methods "

    ''' <summary>
    ''' Every column is made read-only first, then only ItemTag is reopened, so the tag box is the
    ''' one editable cell.
    ''' </summary>
    Private Sub FormatGrid()
        For i As Integer = 0 To dgvSearchResults.Columns.Count - 1
            dgvSearchResults.Columns(i).ReadOnly = True
        Next

        With dgvSearchResults
            ' Id and Disabled columns stay bound but hidden; CellValueChanged reads the ID from
            ' cell 0 and the filters use Disabled.
            .Columns("ItemId").Visible = False

            .Columns("Image").Width = 18
            .Columns("Image").HeaderText = String.Empty
            .Columns("Image").DisplayIndex = 0

            .Columns("Disabled").Visible = False

            .Columns("ItemName").HeaderText = "Name"

            .Columns("ItemDescription").HeaderText = "Description"
            .Columns("ItemDescription").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            .Columns("ItemOverrideNumber").HeaderText = "Number"
            .Columns("ItemOverrideNumber").AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader

            .Columns("MajorCategoryId").Visible = False
            .Columns("MajorCategoryName").HeaderText = "Major"

            .Columns("MinorCategoryId").Visible = False
            .Columns("MinorCategoryName").HeaderText = "Minor"

            .Columns("ProjectId").Visible = False
            .Columns("ProjectName").HeaderText = "Project"


            .Columns("ItemTag").HeaderText = "Apply Tag"
            .Columns("ItemTag").Width = 100
            .Columns("ItemTag").ReadOnly = False
        End With
    End Sub

    ''' <summary>
    ''' Items.Clear empties the tag list until the type selection below refills it; an empty
    ''' ItemTagTypes makes the SelectedIndex assignment throw.
    ''' </summary>
    Private Sub LoadComboBoxes()
        cmbItemTagType.Items.Clear()

        cmbItemTagType.Items.AddRange(Concept.ItemTagTypes.ToArray())
        cmbItemTagType.ValueMember = "ID"
        cmbItemTagType.DisplayMember = "NumberName"

        cmbItemTag.Items.Clear()

        cmbItemTagType.SelectedIndex = 0
        cmbItemTagType.Focus()
    End Sub

    Private Sub ApplyFilter(ByVal NewFilter As String)
        'Wrapper around unhandled events from tagsearchform
        If dgvSearchResults.DataSource IsNot Nothing Then
            Try
                ' Any exception from setting the filter is discarded without a message, so a
                ' failed filter expression leaves no notice.
                DirectCast(dgvSearchResults.DataSource, DataView).RowFilter = NewFilter
                ' The select-all header is rebuilt after every filter, as the comment on
                ' UpdateCheckBoxHeader explains.
                UpdateCheckBoxHeader()
                dgvSearchResults.Refresh()
            Catch ex As Exception
            End Try
        End If
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Empty text fails Integer.TryParse and takes the text-only branch, where LIKE '%%' matches
    ''' any name or description.
    ''' </summary>
    Private Sub ApplyFilter()
        ' Determine which filter to apply. Only whole numbers are compared with the integer
        ' ItemOverrideNumber column; other text, such as "1.5", would make the filter invalid.
        If Integer.TryParse(txtSearchWords.Text, Nothing) Then
            'Include number
            If Not rbDisabled.Checked Then
                If rbSelected.Checked Then
                    ApplyFilter(String.Format("(ItemName LIKE '%{0}%' OR ItemDescription LIKE '%{0}%' OR ItemOverrideNumber = '{0}') AND (ItemTag = true) AND (Disabled = 0) ", StringUtilities.GetSQLSafeString(txtSearchWords.Text)))
                Else
                    ' Worked example: with Active ticked this becomes "Disabled = False OR Disabled =
                    ' False", so only active items show. With All ticked it becomes "Disabled = True
                    ' OR Disabled = False", so every item shows. The Selected option is handled
                    ' above and keeps only active items carrying the tag.
                    ApplyFilter(String.Format("(ItemName LIKE '%{0}%' OR ItemDescription LIKE '%{0}%' OR ItemOverrideNumber = '{0}') AND (Disabled = {1} OR Disabled = {2}) ", StringUtilities.GetSQLSafeString(txtSearchWords.Text), rbAll.Checked.ToString(), rbDisabled.Checked.ToString()))
                End If
            Else
                ' With Disabled ticked, only disabled items matching the text show, whatever their
                ' ItemTag value.
                ApplyFilter(String.Format("(ItemName LIKE '%{0}%' OR ItemDescription LIKE '%{0}%' OR ItemOverrideNumber = '{0}') AND (Disabled = 1) ", StringUtilities.GetSQLSafeString(txtSearchWords.Text)))
            End If
        Else
            If Not rbDisabled.Checked Then
                If rbSelected.Checked Then
                    ApplyFilter(String.Format("(ItemName LIKE '%{0}%' OR ItemDescription LIKE '%{0}%') AND (ItemTag = true) AND (Disabled = 0) ", StringUtilities.GetSQLSafeString(txtSearchWords.Text), rbSelected.Checked.ToString()))
                Else
                    ApplyFilter(String.Format("(ItemName LIKE '%{0}%' OR ItemDescription LIKE '%{0}%') AND (Disabled = {1} OR Disabled = {2}) ", StringUtilities.GetSQLSafeString(txtSearchWords.Text), rbAll.Checked.ToString(), rbDisabled.Checked.ToString()))
                End If
            Else
                ' Example: text x with Disabled ticked gives "(ItemName LIKE '%x%' OR
                ' ItemDescription LIKE '%x%') AND (Disabled = 1)", where x is the text returned by
                ' GetSQLSafeString.
                ApplyFilter(String.Format("(ItemName LIKE '%{0}%' OR ItemDescription LIKE '%{0}%') AND (Disabled = 1) ", StringUtilities.GetSQLSafeString(txtSearchWords.Text)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns one of the two shared bitmaps rather than a copy, so every row of a status shows the
    ''' same instance.
    ''' </summary>
    Private Function GetImage(ByVal Disabled As Boolean) As Bitmap
        If Disabled = True Then
            Return m_secure_yellow_16x16
        Else
            Return m_secure_green_16x16
        End If
    End Function

    Private Sub SetPropertiesFromResource()
        Title = "Assign Item Tags"
        HeaderTitle = "Managing Item Tags"
        ' Sets the page's title, header and the wizard page that follows this one.
        NextPage = GetType(ItemTagSaveExit)
    End Sub

    'Handles the Select All checkbox click.
    Private Sub dgvCheckBoxHeader_CheckBoxClicked(ByVal sender As Object, ByVal e As DataGridViewCheckBoxHeaderCellEventArgs)
        UpdateCheckBoxHeader(sender, e)
    End Sub

    'Resets the Select All checkbox header cell because it disappears with sorting and filtering.
    Private Sub UpdateCheckBoxHeader()
        Dim column As DataGridViewColumn = dgvSearchResults.Columns(_CheckBoxColumnIndex)
        ' A new header cell is made on every call and its state read from the grid, so the
        ' select-all box matches the rows' current ticks.
        Using cbHeaderCell As DataGridViewCheckBoxHeaderCell = New DataGridViewCheckBoxHeaderCell(HorizontalAlignment.Left)
            ' Set the header cell to the DataGridViewCheckBoxHeaderCell.
            column.HeaderCell = cbHeaderCell
            ' Update the checkbox header cell's state.
            cbHeaderCell.UpdateState(dgvSearchResults, column.Index)
            ' Set the CheckBoxClicked-event Handler.
            AddHandler cbHeaderCell.CheckBoxClicked, AddressOf dgvCheckBoxHeader_CheckBoxClicked
        End Using
    End Sub

    'Updates all of the visible rows when the checkbox header is clicked.
    Private Sub UpdateCheckBoxHeader(ByVal sender As Object, ByVal e As DataGridViewCheckBoxHeaderCellEventArgs)
        Dim columnIndex As Integer = DirectCast(sender, DataGridViewCheckBoxHeaderCell).ColumnIndex
        For Each row As DataGridViewRow In dgvSearchResults.Rows.Cast(Of DataGridViewRow)().ToList()
            If (row.Visible) Then
                ' Only rows left visible by the current filter are changed. Each Value assignment
                ' raises CellValueChanged, which records that row's add or delete. The rows are
                ' walked from a copy, as under "Selected" an unticked row leaves the grid; each is
                ' held in an edit until its change is recorded.
                DirectCast(row.DataBoundItem, DataRowView).BeginEdit()
                row.Cells(columnIndex).Value = e.Checked
                DirectCast(row.DataBoundItem, DataRowView).EndEdit()
            End If
        Next 'row
        ' Reloads the current cell from its source so a box under edit shows the value just set.
        dgvSearchResults.RefreshEdit()
    End Sub

#End Region

    ''' <summary>
    ''' Frees the two shared shield bitmaps the grid rows have been showing.
    ''' </summary>
    Private Sub ItemTagSelectItem_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        m_secure_green_16x16.Dispose()
        m_secure_yellow_16x16.Dispose()
    End Sub

End Class
