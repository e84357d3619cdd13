''' <summary>
''' Wizard page that lists the concept's items in a grid so the user can tick the ones a
''' multi-record change will apply to. On load it builds a local item table on a background worker.
''' It then binds the grid to that table's default view, formats the columns and fills the
''' price-tier list, pricing each item for the chosen tier. The search box and the advanced search
''' form re-filter the view, and a check box header ticks or clears the visible rows. When the page
''' is left, the ticked items are copied into the wizard controller's Items collection, and
''' ValidateForm lets the wizard go on only when a ticked row is in the grid.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class MultiRecChangeSelectItems
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    ''' <summary>
    ''' Created on demand by the advanced search link and disposed when the page is left.
    ''' </summary>
    Private m_AdvancedSearchForm As ItemAdvancedSearchForm = Nothing
    ''' <summary>
    ''' Tier whose prices fill ItemPrice. It stays Guid.Empty until RunWorkerCompleted or the tier
    ''' combo sets it.
    ''' </summary>
    Private m_CurrentPriceTierId As Guid = System.Guid.Empty
    ''' <summary>
    ''' Fallback tier that PopulatePrices uses when an item has no price row for the current tier.
    ''' </summary>
    Private m_FirstPriceTierId As Guid = System.Guid.Empty
    ''' <summary>
    ''' True while RunWorkerCompleted fills the tier combo, so the combo's change handler does
    ''' nothing during that time.
    ''' </summary>
    Private m_FormLoading As Boolean = False
    ''' <summary>
    ''' View over the Prices table sorted by ItemId then PriceTierId, so FindRows keys must be given
    ''' in that order.
    ''' </summary>
    Private m_PriceView As DataView
    ''' <summary>
    ''' Local table behind the grid. SetupItemDataTable adds its columns, and the value arrays in
    ''' LoadData must follow the same column order.
    ''' </summary>
    Private _ItemDataTable As New DataTable
    ''' <summary>
    ''' Matches the position of Select among the twelve columns SetupItemDataTable adds (0-based
    ''' 11).
    ''' </summary>
    Private Const _CheckBoxColumnIndex As Integer = 11
    Private ReadOnly Property WizardController() As MultiRecChangeWizardController
        Get
            ' The Load handler registers this session key if it is missing, so the key exists
            ' before this is read.
            Return Frame.GetSession(Of MultiRecChangeWizardController)("WizardController")

        End Get
    End Property

    Private ReadOnly Property Concept() As CyvoFen.MELVAVEL.DataObjects.Concept
        Get
            Return Frame.GetSession(Of CyvoFen.MELVAVEL.DataObjects.Concept)("ConceptRef")

        End Get
    End Property


    Private Property FormLoading() As Boolean
        Get
            Return m_FormLoading
        End Get
        Set(ByVal value As Boolean)
            m_FormLoading = value
        End Set
    End Property


    Private Property CurrentPriceTierId() As Guid
        Get
            Return m_CurrentPriceTierId
        End Get
        Set(ByVal value As Guid)
            m_CurrentPriceTierId = value
        End Set
    End Property

    ''' <summary>
    ''' The setter casts whatever is assigned to Guid, so the value given by GetFirstPriceTier must
    ''' be a Guid or the cast throws.
    ''' </summary>
    Private Property FirstPriceTierId() As Object
        Get
            Return m_FirstPriceTierId
        End Get
        Set(ByVal value As Object)
            m_FirstPriceTierId = CType(value, Guid)
        End Set
    End Property

    Private Property PriceView() As DataView
        Get
            Return m_PriceView
        End Get
        Set(ByVal value As DataView)
            m_PriceView = value
        End Set
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub MultiRecChangeSelectItems_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The controller is created only once per wizard session, and later loads reuse the stored
        ' one.
        If Not Frame.WizardSession.Contains("WizardController") Then
            Frame.WizardSession.Add("WizardController", New MultiRecChangeWizardController(Frame))
        End If
        Dock = DockStyle.Fill
        MustValidateForm = True
        NextPage = WizardController.GetNextPage(Me)


        SetPropertiesFromResource()

        ' The IsBusy check keeps a second Load from starting the worker again while a load is
        ' still running.
        If Not bwTask.IsBusy Then
            dgvSearchResults.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor

            bwTask.RunWorkerAsync()
        End If

    End Sub

    ''' <summary>
    ''' Runs on the worker thread. The table gets its columns and rows here, but the grid is bound
    ''' only when the work completes.
    ''' </summary>
    Private Sub bwTask_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwTask.DoWork
        SetupItemDataTable()
        LoadData()
    End Sub

    Private Sub bwTask_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwTask.RunWorkerCompleted

        dgvSearchResults.Cursor = Cursors.Default
        Me.Cursor = Cursors.Default
        ' A failed load is reported and the grid stays unbound, rather than listing what was read.
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message, Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' Binding must come before FormatGrid, because FormatGrid walks the grid's columns by
        ' DataPropertyName.
        SetGridDataSource()
        FormatGrid()
        FormLoading = True
        Me.Cursor = Cursors.WaitCursor

        FirstPriceTierId = WizardController.Concept.GetFirstPriceTier()
        cmbPriceTiers.Items.Clear()
        cmbPriceTiers.Items.AddRange(WizardController.Concept.GetAllPriceTiers.ToArray())

        If cmbPriceTiers.Items.Count > 0 Then
            ' The field is set directly because the change handler is suppressed while FormLoading
            ' is True, and the prices are filled for this tier here: LoadData filled them before
            ' any tier was known.
            m_CurrentPriceTierId = CType(cmbPriceTiers.Items(0), DataObjects.PriceTier).ID
            cmbPriceTiers.SelectedIndex = 0
            PopulatePrices()
        End If
        ' Filtering waits until now because ApplyFilter(String) does nothing while the grid has no
        ' DataSource.
        ApplyFilter()
        Me.Cursor = Cursors.Default
        FormLoading = False

        ' Ticked rows are listed first, then rows in ascending number order.
        _ItemDataTable.DefaultView.Sort = "Select DESC, ItemOverrideNumber ASC"
    End Sub

    Private Sub MultiRecChangeSelectItems_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
    End Sub

    Private Sub MultiRecChangeSelectItems_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave

        ' Items is rebuilt from scratch on every leave, so going back and changing ticks replaces
        ' the earlier selection rather than adding to it.
        WizardController.Items.Clear()

        For Each row As DataGridViewRow In dgvSearchResults.Rows
            ' The loop sees only rows in the filtered view, and the search-box filter keeps ticked
            ' rows in it.
            If row.Cells("Select").Value IsNot DBNull.Value Then
                If row.Cells("Select").Value = True Then

                    ' The key is the ItemId cell, and the value is the matching object from the
                    ' concept's Items.
                    WizardController.Items.Add(row.Cells("ItemId").Value, WizardController.Concept.Items.Item(row.Cells("ItemId").Value))

                End If
            End If

        Next
        ' The form is disposed here, so the next click on the link builds a new one with the
        ' current search text.
        If Not m_AdvancedSearchForm Is Nothing Then
            m_AdvancedSearchForm.Dispose()
            m_AdvancedSearchForm = Nothing
        End If
    End Sub
    Private Sub txtSearchWords_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchWords.TextChanged

        ApplyFilter()

    End Sub

    Private Sub lnkAdvancedSearch_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdvancedSearch.LinkClicked

        ' A new form is made only if there is none or the old one is hidden. Its FilterChanged
        ' event then re-filters the grid through ApplyFilter.
        If m_AdvancedSearchForm Is Nothing OrElse Not m_AdvancedSearchForm.Visible Then
            m_AdvancedSearchForm = New ItemAdvancedSearchForm(WizardController.Concept, txtSearchWords.Text)
            m_AdvancedSearchForm.Location = ParentForm.Location
            m_AdvancedSearchForm.Show(ParentForm)
            AddHandler m_AdvancedSearchForm.FilterChanged, AddressOf ApplyFilter
        End If

    End Sub

    Private Sub cmbPriceTiers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPriceTiers.SelectedIndexChanged
        ' During the load, RunWorkerCompleted sets the tier and fills the prices itself.
        If Not (FormLoading) Then
            If Not cmbPriceTiers.SelectedItem Is Nothing Then
                CurrentPriceTierId = CType(cmbPriceTiers.SelectedItem, DataObjects.PriceTier).ID
            Else
                ' With no tier chosen, no price rows match the empty id, so each item takes its
                ' first-tier price or 0.
                CurrentPriceTierId = System.Guid.Empty
            End If
            PopulatePrices()
        End If
    End Sub

    Private Sub dgvCheckBoxHeader_CheckBoxClicked(ByVal sender As Object, ByVal e As DataGridViewCheckBoxHeaderCellEventArgs)
        UpdateCheckBoxHeader(sender, e)
    End Sub

    Private Sub dgvSearchResults_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchResults.CellContentClick
        'If we clicked on the checkbox column, we need to change the check box
        If e.ColumnIndex = dgvSearchResults.Columns("Select").Index And Not e.RowIndex = -1 Then

            'Careful: DataGridViewCheckBoxCell Value and Checked seem to be dependant on Enter/Leave events
            'The value updates immediately on click, but Checked does not
            'Both can be assigned a value, but assigning Value does not effect Checked and vice-versa
            If dgvSearchResults.Rows(e.RowIndex).Cells("Select").Value IsNot DBNull.Value Then
                'since I'm using a 3rd state (nothing selected), DBNull is a pain.  So I prefer to use Value
                dgvSearchResults.Rows(e.RowIndex).Cells("Select").Value = Not CType(dgvSearchResults.Rows(e.RowIndex).Cells("Select").Value, Boolean)
            Else
                ' A DBNull cell counts as unticked, so the first click ticks it.
                dgvSearchResults.Rows(e.RowIndex).Cells("Select").Value = True
            End If

            'this just updates the count of selected items
            'Which uses item datasource's rows, since it's wrapped.  (the _ItemDataTable object)
            displaySelectedItemCount()


            UpdateCheckBoxHeader()
            'Magic refresh code (necessary for getting displayed data to match the underlying values)
            dgvSearchResults.Enabled = False
            dgvSearchResults.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Counts over every table row, not just visible ones, so ticks hidden by the current filter
    ''' are still included.
    ''' </summary>
    Private Sub displaySelectedItemCount()
        Dim count As Integer = 0
        For Each row As DataRow In _ItemDataTable.Rows

            If row.Item("Select") IsNot DBNull.Value Then
                If row.Item("Select") = True Then
                    count = count + 1
                End If
            End If
        Next
        lblSelectedItemCount.Text = count & " item(s) have been selected."
    End Sub
    Private Sub LoadData()
        Dim ds As New DataSet

        ds = WizardController.Concept.GetItemsWithPricesDataset(False)
        ' The empty filter keeps every current row. The sort string sets the two-part key that
        ' PopulatePrices searches on.
        PriceView = New DataView(ds.Tables("Prices"), "", "ItemId, PriceTierId", DataViewRowState.CurrentRows)

        For Each ItemRow As DataRow In ds.Tables("Items").Rows
            With ItemRow
                ' The values follow SetupItemDataTable's column order. The final 0 goes into the
                ' Boolean Select column as False, so every row starts unticked. A repeated ItemId
                ' would break the primary key and throw.
                _ItemDataTable.Rows.Add(New Object() {.Item("ItemName"), _
                                                      .Item("ItemId"), _
                                                      .Item("ItemDescription"), _
                                                      .Item("ItemOverrideNumber"), _
                                                      .Item("MajorCategoryName"), _
                                                      .Item("MinorCategoryName"), _
                                                      .Item("MajorCategoryID"), _
                                                      .Item("MinorCategoryID"), _
                                                      .Item("ProjectId"), _
                                                      .Item("ProjectName"), _
                                                      .Item("ItemPrice"), _
                                                      0})
            End With
        Next

        ' Both tier ids still hold Guid.Empty here, so these prices are replaced once
        ' RunWorkerCompleted picks a tier.
        PopulatePrices()
    End Sub

    Private Sub ApplyFilter(ByVal NewFilter As String)
        If dgvSearchResults.DataSource IsNot Nothing Then
            CType(dgvSearchResults.DataSource, DataView).RowFilter = NewFilter
            ' The header is rebuilt after each filter so its state reflects the rows now visible.
            UpdateCheckBoxHeader()
            dgvSearchResults.Refresh()
        End If
    End Sub

    Private Sub ApplyFilter()
        Dim itemOverrideNumber As Integer
        ' The number match is added only when the text parses as an integer. For example, "42"
        ' also matches ItemOverrideNumber 42, while "tea" matches only by name or description. The
        ' Select = 'True' term keeps ticked rows visible whatever the text, and empty text gives
        ' LIKE '%%', which matches every name that isn't null.
        If Integer.TryParse(txtSearchWords.Text, itemOverrideNumber) = True Then
            ApplyFilter(String.Format("(Select = '{1}' OR ItemName LIKE '%{0}%' OR ItemDescription LIKE '%{0}%' OR ItemOverrideNumber = '{0}') ", StringUtilities.GetSQLSafeString(txtSearchWords.Text), True))
        Else
            ApplyFilter(String.Format("(Select = '{1}' OR ItemName LIKE '%{0}%' OR ItemDescription LIKE '%{0}%') ", StringUtilities.GetSQLSafeString(txtSearchWords.Text), True))
        End If
    End Sub

    Private Sub SetPropertiesFromResource()
        Title = "Select the item(s) you want to change"
        HeaderTitle = "Managing"
    End Sub

    Private Sub PopulatePrices()
        For Each row As DataRow In _ItemDataTable.Rows
            ' Keys are passed as strings in ItemId, PriceTierId order to match PriceView's sort.
            Dim rows() As DataRowView = PriceView.FindRows(New Object() {row("ItemId").ToString, CurrentPriceTierId.ToString})

            ' Example: an item priced only in the first tier shows that price under any other
            ' tier, and an item with no price rows at all shows 0.
            If rows.Length > 0 Then
                row("ItemPrice") = rows(0)("ItemPrice")
            Else
                rows = PriceView.FindRows(New Object() {row("ItemId").ToString, FirstPriceTierId.ToString})

                If rows.Length > 0 Then
                    row("ItemPrice") = rows(0)("ItemPrice")
                Else
                    row("ItemPrice") = 0.0
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' The loop doesn't stop at the first tick, but one ticked row among the grid's rows is enough
    ''' to return True.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        ValidateForm = False
        For Each selectedRow As DataGridViewRow In dgvSearchResults.Rows
            If selectedRow.Cells("Select").Value IsNot DBNull.Value AndAlso selectedRow.Cells("Select").Value = True Then
                ValidateForm = True
            End If
        Next

    End Function
    ''' <summary>
    ''' Each call puts a new header cell on the Select column, computes its state from the grid's
    ''' rows, and wires its click to UpdateCheckBoxHeader(sender, e).
    ''' </summary>
    Private Sub UpdateCheckBoxHeader()
        Dim column As DataGridViewColumn = dgvSearchResults.Columns(_CheckBoxColumnIndex)
        Using checkBoxHeader As New DataGridViewCheckBoxHeaderCell(HorizontalAlignment.Left)
            column.HeaderCell = checkBoxHeader

            checkBoxHeader.UpdateState(dgvSearchResults, column.Index)
            'connect an event handler
            AddHandler checkBoxHeader.CheckBoxClicked, AddressOf dgvCheckBoxHeader_CheckBoxClicked
        End Using
    End Sub
    Private Sub UpdateCheckBoxHeader(ByVal sender As Object, ByVal e As DataGridViewCheckBoxHeaderCellEventArgs)
        ' The column to change comes from the clicked header cell rather than from
        ' _CheckBoxColumnIndex.
        Dim index As Integer = CType(sender, DataGridViewCheckBoxHeaderCell).ColumnIndex
        ' While the sort includes Select, each changed tick would move its row within the view in
        ' the middle of the loop, so the sort is narrowed to the number alone until the loop ends.
        _ItemDataTable.DefaultView.Sort = "ItemOverrideNumber ASC"
        ' The rows are walked from the bottom: a row unticked here that the search does not
        ' match leaves the view at once, which moves only the rows below it.
        For i As Integer = dgvSearchResults.Rows.Count - 1 To 0 Step -1
            Dim row As DataGridViewRow = dgvSearchResults.Rows(i)
            If row.Visible Then
                row.Cells(index).Value = e.Checked
            End If
        Next
        ' A tick set on the current row stays in that row's open edit, which the sort and the
        ' search filter do not see, so the edit is ended here.
        dgvSearchResults.BindingContext(dgvSearchResults.DataSource).EndCurrentEdit()
        ' Restores the ticked-first order once all rows are set and the edit is committed.
        _ItemDataTable.DefaultView.Sort = "Select DESC, ItemOverrideNumber ASC"
        dgvSearchResults.RefreshEdit()
        displaySelectedItemCount()
    End Sub

    Private Sub SetGridDataSource()
        If dgvSearchResults.DataSource IsNot Nothing Then
            ' On the first completed load the DataSource is still Nothing, so this step applies
            ' only when the page is rebound.
            CType(dgvSearchResults.DataSource, DataView).Dispose()
            dgvSearchResults.DataSource = Nothing
        End If

        dgvSearchResults.DataSource = _ItemDataTable.DefaultView

    End Sub
    ''' <summary>
    ''' Returns True after adding the columns. Since column names must be unique, it can run only
    ''' once on a given table.
    ''' </summary>
    Private Function SetupItemDataTable() As Boolean
        SetupItemDataTable = False
        Dim keys(0) As DataColumn

        With _ItemDataTable
            .Columns.Add("ItemName", GetType(String))
            .Columns.Add("ItemId", GetType(Guid))
            .Columns.Add("ItemDescription", GetType(String))
            .Columns.Add("ItemOverrideNumber", GetType(Integer))
            .Columns.Add("MajorCategoryName", GetType(String))
            .Columns.Add("MinorCategoryName", GetType(String))
            .Columns.Add("MajorCategoryID", GetType(Guid))
            .Columns.Add("MinorCategoryID", GetType(Guid))
            .Columns.Add("ProjectId", GetType(Guid))
            .Columns.Add("ProjectName", GetType(String))
            .Columns.Add("ItemPrice", GetType(Decimal))
            .Columns.Add("Select", GetType(Boolean))
            ' ItemId is the primary key, so each item can appear only once in the table.
            keys(0) = .Columns(1)
            .PrimaryKey = keys

        End With

        SetupItemDataTable = True
    End Function
    ''' <summary>
    ''' Columns are matched by DataPropertyName. The eight shown columns get display positions 0 to
    ''' 7, and the id columns fall to Case Else and are hidden.
    ''' </summary>
    Private Sub FormatGrid()
        For Each col As DataGridViewColumn In dgvSearchResults.Columns

            With col
                Select Case .DataPropertyName
                    Case "Select"
                        .HeaderText = "Select"
                        .DisplayIndex = 0
                        .Width = 60
                        .ReadOnly = True
                    Case "ItemName"
                        .HeaderText = "Name"
                        .DisplayIndex = 1
                        .ReadOnly = True
                    Case "ItemDescription"
                        .HeaderText = "Description"
                        .DisplayIndex = 2
                        .ReadOnly = True
                    Case "ItemOverrideNumber"
                        .HeaderText = "Number"
                        .DisplayIndex = 3
                        .ReadOnly = True
                        ' The width is reduced from whatever width the column already has, not set
                        ' to a fixed value.
                        .Width -= 35
                    Case "MajorCategoryName"
                        .HeaderText = "Major"
                        .DisplayIndex = 4
                        .ReadOnly = True
                    Case "MinorCategoryName"
                        .HeaderText = "Minor"
                        .DisplayIndex = 5
                        .ReadOnly = True
                    Case "ProjectName"
                        .HeaderText = "Project"
                        .DisplayIndex = 6
                        .ReadOnly = True
                    Case "ItemPrice"
                        .HeaderText = "Price"
                        .DisplayIndex = 7
                        .ReadOnly = True
                        .Width -= 30
                        ' N2 shows two decimal places, so a price of 3.5 shows as "3.50".
                        .DefaultCellStyle.Format = "N2"

                    Case Else
                        .Visible = False
                End Select
            End With
        Next

        UpdateCheckBoxHeader()

        ' This number order is the starting sort, and RunWorkerCompleted then sets the view's Sort
        ' so that ticked rows come first.
        dgvSearchResults.Sort(dgvSearchResults.Columns("ItemOverrideNumber"), System.ComponentModel.ListSortDirection.Ascending)

        dgvSearchResults.Refresh()
    End Sub
End Class
