' A wizard page where the user ticks, for each minor category of the concept, which of the
' discount tier's levels apply. On entering the page, the code fills the session's DiscountTier
' with any missing major, minor and per-level discount objects. It mirrors them into a session
' DataTable that has one row per minor and one Boolean column per level. The grid shows that table
' through a DataView filtered by the major picked in the combo box, and check-box edits in cells
' or headers are written back to the DiscountTier objects. Load builds the table that the other
' handlers read back from the session, so it has to run before them.
Imports Cyvofen.MELVAVEL.WizardUtilities
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell.Wizard
Imports TorreTo.Shell.Controls

Public Class DiscountTierEnterDiscounts

#Region " Private Properties "
    ''' <summary>
    ''' Each of these properties looks the object up in the wizard session on every access and keeps
    ''' no copy, so it always returns whatever the session holds now.
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property DiscountTier() As DiscountTier
        Get
            Return Frame.GetSession(Of DiscountTier)("DiscountTierRef")
        End Get
    End Property

    ''' <summary>
    ''' Returns the table that Load stores under the same session key, so every handler works on
    ''' that one shared table.
    ''' </summary>
    Private ReadOnly Property DiscountDataTable() As DataTable
        Get
            Return Frame.GetSession(Of DataTable)("MinorDiscounts.DataTable")
        End Get
    End Property
#End Region

    Private Sub DiscountTierEnterDiscounts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This local hides the DiscountDataTable property; the new table reaches the property only
        ' through the session assignment below.
        Dim DiscountDataTable As New DataTable
        With (DiscountDataTable)
            ' Column order is fixed and other code relies on it: 0 MajorId, 1 MinorId, 2
            ' MinorNumber, 3 MinorName, then levels 1 to 15 in columns 4 to 18. Level n therefore
            ' sits in column n + 3.
            .Columns.Add("MajorId", GetType(System.Guid))
            .Columns.Add("MinorId", GetType(System.Guid))
            .Columns.Add("MinorNumber", GetType(Integer))
            .Columns.Add("MinorName", GetType(System.String))
            .Columns.Add("DiscountTier1", GetType(Boolean))
            .Columns.Add("DiscountTier2", GetType(Boolean))
            .Columns.Add("DiscountTier3", GetType(Boolean))
            .Columns.Add("DiscountTier4", GetType(Boolean))
            .Columns.Add("DiscountTier5", GetType(Boolean))
            .Columns.Add("DiscountTier6", GetType(Boolean))
            .Columns.Add("DiscountTier7", GetType(Boolean))
            .Columns.Add("DiscountTier8", GetType(Boolean))
            .Columns.Add("DiscountTier9", GetType(Boolean))
            .Columns.Add("DiscountTier10", GetType(Boolean))
            .Columns.Add("DiscountTier11", GetType(Boolean))
            .Columns.Add("DiscountTier12", GetType(Boolean))
            .Columns.Add("DiscountTier13", GetType(Boolean))
            .Columns.Add("DiscountTier14", GetType(Boolean))
            .Columns.Add("DiscountTier15", GetType(Boolean))
            Dim keyColumns(0) As DataColumn
            ' MinorId is the primary key, so Rows.Contains(minorId) can test whether a row exists,
            ' and a minor ID appears in at most one row.
            keyColumns(0) = .Columns(1)
            .PrimaryKey = keyColumns
        End With
        Frame.WizardSession("MinorDiscounts.DataTable") = DiscountDataTable
        Me.Dock = DockStyle.Fill
        ' The next page is chosen here and again on each page enter, because the session flag may
        ' change between visits.
        SetNextPage()
    End Sub

    Private Sub DiscountTierEnterDiscounts_WizardPageEnter(ByVal sender As Object, _
                                      ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' l_count is the 1-based position of a level in DiscountLevels, and it is the key of each
        ' minor's Discounts dictionary.
        Dim l_count As Integer = 1
        Dim MajorCategoryDiscountTier As DiscountTierMajorCategory
        Dim CurrentMajorCategory As MajorCategory
        Dim MinorCategoryDiscountTier As DiscountTierMinorCategory
        Dim CurrentMinorCategory As MinorCategory
        Dim MinorCategoryDiscount As MinorCategoryDiscount
        Dim DiscountMeasure As DiscountLevel

        'Set properties
        SetPropertiesFromResources()
        'Set combobox values
        PopulateMajorCombo()

        With DiscountTier
            'Populate discount tier object with all major/minor categories if object does not already have them
            If .MajorCategories.Count < 1 Then
                For Each CurrentMajorCategory In Concept.MajorCategories
                    MajorCategoryDiscountTier = New DiscountTierMajorCategory
                    MajorCategoryDiscountTier.MajorCategoryID = CurrentMajorCategory.ID
                    MajorCategoryDiscountTier.CategoryNumber = CurrentMajorCategory.Number
                    .MajorCategories.Add(CurrentMajorCategory.Number, MajorCategoryDiscountTier)
                    For Each CurrentMinorCategory In CurrentMajorCategory.MinorCategories
                        'Add to discount tier minor categories
                        MinorCategoryDiscountTier = New DiscountTierMinorCategory
                        MinorCategoryDiscountTier.MinorCategoryID = CurrentMinorCategory.ID
                        MinorCategoryDiscountTier.CategoryNumber = CurrentMinorCategory.Number
                        ' A minor is added under the major just stored by that major's Number, so
                        ' the lookup always finds it.
                        .MajorCategories(CurrentMajorCategory.Number).MinorCategories.Add(CurrentMinorCategory.Number, MinorCategoryDiscountTier)

                        'Add number of discounts for minor category
                        l_count = 1
                        For Each DiscountMeasure In .DiscountLevels
                            MinorCategoryDiscount = New MinorCategoryDiscount
                            MinorCategoryDiscount.DiscountTierID = .ID
                            MinorCategoryDiscount.MinorCategoryID = CurrentMinorCategory.ID
                            MinorCategoryDiscount.Number = l_count
                            MinorCategoryDiscount.DiscountFlag = False
                            .MajorCategories(CurrentMajorCategory.Number).MinorCategories(CurrentMinorCategory.Number).Discounts.Add(l_count, MinorCategoryDiscount)
                            l_count = l_count + 1

                            'Add to data table for datagridview
                            If Not DiscountDataTable.Rows.Contains(CurrentMinorCategory.ID) Then
                                DiscountDataTable.Rows.Add(CurrentMajorCategory.ID, _
                                                            CurrentMinorCategory.ID, _
                                                            CurrentMinorCategory.Number, _
                                                            CurrentMinorCategory.Name)
                            End If
                        Next
                    Next
                Next
            End If

            'Create any new discount levels or minor category objects
            For Each CurrentMajorCategory In Concept.MajorCategories
                ' This fills in discount entries for levels added since the tier was built. For
                ' example, a minor holding keys 1 and 2 when there are now 3 levels gets key 3,
                ' unticked.
                For Each CurrentMinorCategory In CurrentMajorCategory.MinorCategories
                    l_count = 1
                    For Each DiscountMeasure In .DiscountLevels
                        If Not .MajorCategories(CurrentMajorCategory.Number).MinorCategories(CurrentMinorCategory.Number).Discounts.ContainsKey(l_count) Then
                            MinorCategoryDiscount = New MinorCategoryDiscount
                            MinorCategoryDiscount.DiscountTierID = .ID
                            MinorCategoryDiscount.MinorCategoryID = CurrentMinorCategory.ID
                            MinorCategoryDiscount.Number = l_count
                            MinorCategoryDiscount.DiscountFlag = False
                            .MajorCategories(CurrentMajorCategory.Number).MinorCategories(CurrentMinorCategory.Number).Discounts.Add(l_count, MinorCategoryDiscount)
                        End If
                        l_count = l_count + 1
                    Next
                Next
            Next

            'If dictionary is built but data table isn't, fill each column with info from the dictionary
            If DiscountDataTable.Rows.Count < 1 Then
                For Each CurrentMajorCategory In Concept.MajorCategories
                    For Each CurrentMinorCategory In CurrentMajorCategory.MinorCategories
                        If Not DiscountDataTable.Rows.Contains(CurrentMinorCategory.ID) Then
                            DiscountDataTable.Rows.Add(CurrentMajorCategory.ID, _
                                                            CurrentMinorCategory.ID, _
                                                            CurrentMinorCategory.Number, _
                                                            CurrentMinorCategory.Name)
                        End If
                    Next
                Next

                ' l_rowcount assumes the rows were just added in this same major-then-minor order.
                ' The i-th minor visited is therefore row i.
                Dim l_rowcount As Integer = 0
                Dim l_columncount As Integer
                For Each CurrentMajorCategory In Concept.MajorCategories
                    For Each CurrentMinorCategory In CurrentMajorCategory.MinorCategories
                        For l_columncount = 1 To .DiscountLevels.Count
                            If .MajorCategories(CurrentMajorCategory.Number).MinorCategories(CurrentMinorCategory.Number).Discounts.ContainsKey(l_columncount) Then
                                ' Level l_columncount goes to column l_columncount + 3. For
                                ' example, level 1 goes to column 4 (DiscountTier1) and level 2 to
                                ' column 5.
                                DiscountDataTable.Rows(l_rowcount)(l_columncount + 3) = _
                                .MajorCategories(CurrentMajorCategory.Number).MinorCategories(CurrentMinorCategory.Number).Discounts(l_columncount).DiscountFlag
                            End If
                        Next
                        l_rowcount = l_rowcount + 1
                    Next
                Next

            End If
        End With

        'Bind data table to data grid
        Dim dv As New System.Data.DataView(DiscountDataTable, _
                                           String.Format("MajorId = '{0}'", _
                                                         CType(cmbMajorCategory.SelectedItem, MajorCategory).Id), "", _
                                           DataViewRowState.CurrentRows)
        ' The filter needs a selected major, which PopulateMajorCombo sets to the first item when
        ' the concept has any majors.
        dgvDiscountMinor.DataSource = dv

        'Set other properties
        dgvDiscountMinor.Columns("MinorName").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        dgvDiscountMinor.Columns("MinorName").HeaderText = "Name"

        ' Every tier column is reset to DiscountTierN first, so a column left over from a level
        ' that was removed or renamed does not keep the old name. Level names must then be unique
        ' within the table, or the rename throws. The grid column takes the level name too, for
        ' its header shows that name: Mono's grid keeps the columns it made before the rename.
        l_count = 0
        ' Only columns 4 to 18 exist for levels, so this layout holds at most 15 levels.
        For l_columncount As Integer = 4 To 18
            DiscountDataTable.Columns(l_columncount).ColumnName = String.Format("DiscountTier{0}", l_columncount - 3)
        Next
        For Each DiscountLevelMeasure As DiscountLevel In DiscountTier.DiscountLevels
            DiscountDataTable.Columns(l_count + 4).ColumnName = DiscountLevelMeasure.Name
            dgvDiscountMinor.Columns(l_count + 4).Name = DiscountLevelMeasure.Name
            l_count = l_count + 1
        Next

        ' Columns 0 and 1 (the IDs) and the unused tier columns are hidden. With 2 levels, columns
        ' 2 to 5 stay visible and 6 to 18 are hidden.
        For Each l_column As DataGridViewColumn In dgvDiscountMinor.Columns
            If l_column.Index > 3 + DiscountTier.DiscountLevels.Count _
            Or l_column.Index < 3 Then
                l_column.Visible = False
            End If
            ' MinorNumber and MinorName are shown read-only in gray. Each level column gets a
            ' check-box header whose click ticks or clears the whole column.
            If l_column.Index <= 3 Then
                l_column.ReadOnly = True
                l_column.DefaultCellStyle.BackColor = Color.Gainsboro
            Else
                Using l_Header As New DataGridViewCheckBoxHeaderCell(HorizontalAlignment.Left)
                    l_column.HeaderCell = l_Header
                    ' UpdateState is given the grid and column so the new header can match the
                    ' column's current cells when it is first shown.
                    l_Header.UpdateState(dgvDiscountMinor, l_column.Index)
                    AddHandler l_Header.CheckBoxClicked, AddressOf dgvCheckBoxHeader_CheckBoxClicked
                End Using
            End If
        Next
        SetNextPage()

    End Sub

#Region " Private Methods "
    Private Sub dgvDiscountType_CurrentCellDirtyStateChanged(ByVal sender As Object, _
                                                             ByVal e As System.EventArgs) Handles dgvDiscountMinor.CurrentCellDirtyStateChanged
        ' A check-box change is committed at once, so CellValueChanged fires on the click itself
        ' rather than only when the cell loses focus.
        dgvDiscountMinor.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    ''' <summary>
    ''' This is set while a header click writes a whole column, so the per-cell handler skips
    ''' updating the header for every row.
    ''' </summary>
    Private m_HeaderCheckBoxClick As Boolean = False
    Private Sub dgvDiscountType_CellValueChanged(ByVal sender As Object, _
                                                 ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDiscountMinor.CellValueChanged
        If Not DiscountTier Is Nothing Then
            With DiscountTier
                If e.RowIndex > -1 AndAlso e.ColumnIndex > -1 Then
                    ' The selected major's Number and the row's MinorNumber find the minor. Grid
                    ' column c is discount c - 3, so column 5 sets discount 2.
                    .MajorCategories(DirectCast(cmbMajorCategory.SelectedItem, MajorCategory).Number).MinorCategories(CInt(dgvDiscountMinor.Rows(e.RowIndex).Cells("MinorNumber").Value)).Discounts(e.ColumnIndex - 3).DiscountFlag = _
                    CBool(dgvDiscountMinor.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
                    If Not m_HeaderCheckBoxClick Then
                        ' After a single cell edit, the column header is updated so it follows the
                        ' cells of the visible rows.
                        Dim l_Header As DataGridViewCheckBoxHeaderCell = dgvDiscountMinor.Columns(e.ColumnIndex).HeaderCell
                        l_Header.UpdateState(dgvDiscountMinor, e.ColumnIndex)
                    End If
                End If
            End With
        End If


    End Sub

    Private Sub cmbMajorCategory_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbMajorCategory.SelectedIndexChanged
        If cmbMajorCategory.SelectedIndex <> -1 Then
            If Not DiscountDataTable Is Nothing Then
                ' An empty table means the page has not been entered yet and the grid has no
                ' DataView bound, so nothing is filtered.
                If DiscountDataTable.Rows.Count > 0 Then
                    ' Shows only the rows of the selected major. Edits still go to the shared
                    ' table. The bound view is filtered rather than replaced: under Mono a new
                    ' data source regenerates the columns and drops their check-box headers.
                    CType(dgvDiscountMinor.DataSource, DataView).RowFilter = String.Format("MajorId = '{0}'", _
                                                       CType(cmbMajorCategory.SelectedItem, MajorCategory).Id)

                    For Each l_column As DataGridViewColumn In dgvDiscountMinor.Columns
                        If l_column.Index > 3 Then
                            Dim l_Header As DataGridViewCheckBoxHeaderCell = l_column.HeaderCell
                            ' The headers are updated because the set of visible rows has changed.
                            l_Header.UpdateState(dgvDiscountMinor, l_column.Index)
                            ' Removing the handler before adding it keeps exactly one subscription
                            ' per header, however many times the major changes.
                            RemoveHandler l_Header.CheckBoxClicked, AddressOf dgvCheckBoxHeader_CheckBoxClicked
                            AddHandler l_Header.CheckBoxClicked, AddressOf dgvCheckBoxHeader_CheckBoxClicked
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub dgvCheckBoxHeader_CheckBoxClicked(ByVal sender As Object, ByVal e As DataGridViewCheckBoxHeaderCellEventArgs)
        Dim lColumnIndex As Integer = DirectCast(sender, DataGridViewCheckBoxHeaderCell).ColumnIndex
        m_HeaderCheckBoxClick = True
        ' Only rows in the filtered view are changed, so a header click affects only the selected
        ' major's minors. Each cell write goes through CellValueChanged into the DiscountTier.
        For Each r As DataGridViewRow In dgvDiscountMinor.Rows
            r.Cells(lColumnIndex).Value = e.Checked
        Next
        m_HeaderCheckBoxClick = False
        ' RefreshEdit redraws the current cell so it shows the value set in code, not a stale
        ' editing value.
        dgvDiscountMinor.RefreshEdit()
    End Sub

    Private Sub PopulateMajorCombo()
        ' The combo is filled only once, so later page entries keep the user's chosen major.
        If cmbMajorCategory.Items.Count < 1 Then
            'Bind majors and major minors to combobox
            For Each majorcategory As MajorCategory In Concept.MajorCategories
                cmbMajorCategory.Items.Add(majorcategory)
            Next
            If cmbMajorCategory.Items.Count > 0 Then
                cmbMajorCategory.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub SetNextPage()
        ' The subscription page comes next only when the session flag is True. Otherwise the
        ' wizard goes to the save-and-exit page.
        If Frame.GetSession(Of Boolean)("ViewSubscriptionPage") = True Then
            NextPage = GetType(DiscountTierSiteSubscription)
        Else
            NextPage = GetType(DiscountTierSaveExit)
        End If
    End Sub

    Private Sub SetPropertiesFromResources()
        Me.Title = "Assign discounts to minor categories"

        ' The header says "Managing" in modify mode and "Adding" in any other mode, followed by
        ' the tier name.
        If Frame.GetSession(Of WizardMode)("WizardMode") = WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format("Managing '{0}'", DiscountTier.Name)
        Else
            Me.HeaderTitle = String.Format("Adding '{0}'", DiscountTier.Name)
        End If
    End Sub
#End Region


End Class
