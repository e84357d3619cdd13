Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports System.ComponentModel

Public Class MultRecChangeSelectButtons

#Region "Member Variables"

    Private m_AdvancedSearchForm As ButtonAdvancedSearchForm = Nothing

    Private m_CurrentPriceTierId As Guid = Guid.Empty
    Private m_FirstPriceTierId As Guid = Guid.Empty
    Private m_EnforceButtonType As Boolean = False
    Private m_FormLoading As Boolean = False
    Private m_PriceView As DataView

    Private m_dgvIsDirty As Boolean

    Private m_dgvSelectedRowsItemId As List(Of Guid) = New List(Of Guid)
    Private _ButtonDataTable As New DataTable


#End Region

#Region "Constants"

    ''''' <summary>
    ''''' Where the checkbox column should exist.
    ''''' </summary>
    ''''' <remarks></remarks>
    Private Const _CheckBoxColumnIndex As Integer = 12

#End Region

#Region "Properties"

    ''' <summary>
    ''' The entry is added in the Load handler before the first read.
    ''' </summary>
    Private ReadOnly Property WizardController() As MultiRecChangeWizardController
        Get
            Return Frame.GetSession(Of MultiRecChangeWizardController)("WizardController")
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

    Private Property FirstPriceTierId()
        Get
            Return m_FirstPriceTierId
        End Get
        Set(ByVal value)
            m_FirstPriceTierId = value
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


    Private Property dgvIsDirty() As Boolean
        Get
            Return m_dgvIsDirty
        End Get
        Set(ByVal value As Boolean)
            m_dgvIsDirty = value
        End Set
    End Property

    Private Property dgvSelectedRowsItemIdList() As List(Of Guid)
        Get
            Return m_dgvSelectedRowsItemId
        End Get
        Set(ByVal value As List(Of Guid))
            m_dgvSelectedRowsItemId = value
        End Set
    End Property


#End Region


    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''' <summary>
    ''''' Initialize the page, fill the price tiers and start loading the buttons.
    ''''' </summary>
    Private Sub MultRecChangeSelectButtons_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The controller lives in the wizard session so that later pages share it. It is created
        ' only on the first load.
        If Not Frame.WizardSession.Contains("WizardController") Then
            Frame.WizardSession.Add("WizardController", New MultiRecChangeWizardController(Frame))
        End If

        Dock = DockStyle.Fill

        MustValidateForm = True

        NextPage = WizardController.GetNextPage(Me)

        ' The combo is filled while FormLoading is True so that setting SelectedIndex does not
        ' call PopulatePrices. PriceView is still Nothing until LoadData runs on the worker.
        FormLoading = True

        FirstPriceTierId = WizardController.Concept.GetFirstPriceTier

        SetPropertiesFromResources()

        ' A ButtonType entry in the session limits both the grid filter and the advanced search to
        ' the controller's ButtonType.
        If Not WizardController.Frame.WizardSession.Contains("ButtonType") Then
            m_EnforceButtonType = False
        Else
            m_EnforceButtonType = True
        End If

        Me.cmbPriceTiers.Items.Clear()
        Me.cmbPriceTiers.Items.AddRange(WizardController.Concept.GetAllPriceTiers.ToArray())
        If cmbPriceTiers.Items.Count > 0 Then
            CurrentPriceTierId = CType(cmbPriceTiers.Items(0), PriceTier).ID
            cmbPriceTiers.SelectedIndex = 0
        End If
        FormLoading = False

        '' to call Background Worker
        If Not (bwTask.IsBusy) Then
            Me.dgvSearchResults.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            bwTask.RunWorkerAsync()
        End If

    End Sub

#Region "Background Worker"

    ''' <summary>
    ''' This builds only the data table and prices. The grid is bound in RunWorkerCompleted.
    ''' </summary>
    Private Sub bwTask_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles bwTask.DoWork
        SetupButtonDataTable()
        LoadData()
    End Sub

    Private Sub bwTask_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bwTask.RunWorkerCompleted
        Me.dgvSearchResults.Cursor = Cursors.Default
        Me.Cursor = Cursors.Default
        ' A failed load is reported and the grid stays unbound, rather than listing what was read.
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message, Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' Binding must come before FormatGrid, which formats the columns the binding generates.
        SetGridDataSource()
        FormatGrid()

        ' The tiers are refilled under FormLoading. That keeps the combo on item 0, matching the
        ' tier LoadData priced with, without pricing again.
        FormLoading = True
        Me.Cursor = Cursors.WaitCursor

        FirstPriceTierId = WizardController.Concept.GetFirstPriceTier

        Me.cmbPriceTiers.Items.Clear()
        Me.cmbPriceTiers.Items.AddRange(WizardController.Concept.GetAllPriceTiers.ToArray())

        If cmbPriceTiers.Items.Count > 0 Then
            m_CurrentPriceTierId = CType(cmbPriceTiers.Items(0), PriceTier).ID
            cmbPriceTiers.SelectedIndex = 0
        End If
        ' Before the grid was bound, ApplyFilter did nothing because DataSource was Nothing. This
        ' is the first filter that takes effect.
        ApplyFilter()

        Me.Cursor = Cursors.Default
        FormLoading = False

        ' Ticked rows sort above unticked ones, then by name. This replaces the name sort
        ' FormatGrid applied.
        _ButtonDataTable.DefaultView.Sort = "Select DESC, ButtonName ASC"

    End Sub

#End Region

    Private Sub MultRecChangeSelectButtons_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageEnter

    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''' <summary>
    ''''' Executes once the wizard page comes into view
    ''''' </summary>
    ''''' <param name="sender"></param>
    ''''' <param name="e"></param>
    ''''' <remarks></remarks>
    Private Sub ButtonSelectModifyButton_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ApplyFilter()
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''' <summary>
    ''''' Executes once the wizard page exits
    ''''' </summary>
    ''''' <param name="sender"></param>
    ''''' <param name="e"></param>
    ''''' <remarks></remarks>
    Private Sub MultRecChangeSelectButtons_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        ' The list is rebuilt from the ticks on every leave, so buttons unticked after going back
        ' are dropped. Keys are ButtonIds, which are unique in the table.
        WizardController.Buttons.Clear()

        Dim dgvRow As DataGridViewRow
        For Each dgvRow In dgvSearchResults.Rows
            If dgvRow.Cells("Select").Value IsNot DBNull.Value Then
                If dgvRow.Cells("Select").Value = True Then
                    WizardController.Buttons.Add(dgvRow.Cells("ButtonId").Value, _
                            WizardController.Concept.Buttons.Item(dgvRow.Cells("ButtonId").Value))
                End If
            End If
        Next

        ' The form is disposed on leave, so the next link click builds a fresh one.
        If m_AdvancedSearchForm IsNot Nothing Then
            m_AdvancedSearchForm.Dispose()
            m_AdvancedSearchForm = Nothing
        End If

    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''' <summary>
    ''''' Occurs when the entries are changed in the txtSearchWords textbox control.
    ''''' </summary>
    ''''' <param name="sender"></param>
    ''''' <param name="e"></param>
    ''''' <remarks></remarks>
    Private Sub txtSearchWords_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchWords.TextChanged
        ApplyFilter()
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''' <summary>
    ''''' Display the Advanced Buttons dialog box.
    ''''' </summary>
    ''''' <param name="sender"></param>
    ''''' <param name="e"></param>
    ''''' <remarks></remarks>
    Private Sub lnkAdvancedSearch_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdvancedSearch.LinkClicked

        ' A new form is built only when none exists or the last one is hidden, so a visible form
        ' is reused rather than duplicated.
        If m_AdvancedSearchForm Is Nothing OrElse m_AdvancedSearchForm.Visible = False Then
            If m_EnforceButtonType Then
                m_AdvancedSearchForm = New ButtonAdvancedSearchForm( _
                    WizardController.Concept, txtSearchWords.Text, True, WizardController.ButtonType)
            Else

                m_AdvancedSearchForm = New ButtonAdvancedSearchForm( _
                    WizardController.Concept, txtSearchWords.Text, False, Button.ButtonTypes.Action)
            End If

            m_AdvancedSearchForm.Location = Me.ParentForm.Location
            m_AdvancedSearchForm.Show(Me.ParentForm)


            ' The handler is attached once per new form instance, which keeps the grid filter tied
            ' to the form's changes.
            AddHandler m_AdvancedSearchForm.FilterChanged, AddressOf ApplyFilter
        End If

    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''' <summary>
    ''''' Event handler for the cmbPriceTiers.SelectedIndexChanged event
    ''''' </summary>
    ''''' <param name="sender"></param>
    ''''' <param name="e"></param>
    ''''' <remarks></remarks>
    Private Sub cmbPriceTiers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPriceTiers.SelectedIndexChanged
        ' Tier changes made while the page fills the combo, or while the worker loads and prices
        ' the rows for the tier set in Load, are ignored here; the combo goes back to that tier
        ' when the load ends.
        If Not (FormLoading) AndAlso Not bwTask.IsBusy Then
            If Me.cmbPriceTiers.SelectedItem IsNot Nothing Then
                CurrentPriceTierId = CType(Me.cmbPriceTiers.SelectedItem, PriceTier).ID
            Else
                ' With no tier selected, Guid.Empty finds no price rows, so every row falls back
                ' to the first tier's price.
                CurrentPriceTierId = Guid.Empty
            End If

            PopulatePrices()
        End If
    End Sub

    ''''' <summary>
    ''''' Event is raised when the Header Checkbox is clicked. It passes along the checkbox state which is used to
    ''''' update all of the corresponding rows select field.
    ''''' </summary>
    ''''' <param name="sender"></param>
    ''''' <param name="e"></param>
    ''''' <remarks></remarks>
    Private Sub dgvCheckBoxHeader_CheckBoxClicked(ByVal sender As Object, ByVal e As DataGridViewCheckBoxHeaderCellEventArgs)
        UpdateCheckBoxHeader(sender, e)
    End Sub

    ''''' <summary>
    ''''' Exected when a change is made to the gird and specifically when a CheckBox Mouse Up event occurs.
    ''''' </summary>
    ''''' <param name="sender"></param>
    ''''' <param name="e"></param>
    Private Sub dgvSearchResults_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchResults.CellContentClick
        ' The Select column is read-only, so a click does not change the cell. The toggle is made
        ' here instead, and DBNull counts as unticked. RowIndex -1 is the header row.
        If e.ColumnIndex = dgvSearchResults.Columns("Select").Index And e.RowIndex <> -1 Then
            If Not dgvSearchResults.Rows(e.RowIndex).Cells("Select").Value Is DBNull.Value Then
                dgvSearchResults.Rows(e.RowIndex).Cells("Select").Value = _
                    Not CBool(dgvSearchResults.Rows(e.RowIndex).Cells("Select").Value)
            Else
                dgvSearchResults.Rows(e.RowIndex).Cells("Select").Value = True
            End If
            UpdateCheckBoxHeader()
            displaySelectedButtonCount()
        End If

        dgvSearchResults.Enabled = False
        dgvSearchResults.Enabled = True

    End Sub

    Private Sub dgvSearchResults_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvSearchResults.VisibleChanged
        ' The page shows before its worker binds the grid; the binding's filter sets the header then.
        If Me.dgvSearchResults.Visible = True AndAlso Me.dgvSearchResults.DataSource IsNot Nothing Then
            UpdateCheckBoxHeader()
        End If
    End Sub

    Private Sub displaySelectedButtonCount()
        Dim intSelectedButtonCount As Integer = 0

        ' The count runs over the table, not the grid, so ticked rows hidden by the filter are
        ' still counted.
        For Each dr As DataRow In _ButtonDataTable.Rows
            If Not dr.Item("Select") Is DBNull.Value Then
                If dr.Item("Select") = True Then
                    intSelectedButtonCount = intSelectedButtonCount + 1
                End If
            End If
        Next

        ' Example: three ticked rows show "3 button(s) have been selected."
        Me.lblSelectedButtonCount.Text = CStr(intSelectedButtonCount) + " button(s) have been selected."

    End Sub

#Region "Methods - Private"

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''' <summary>
    ''''' Set the buttons data source using the buttons data table.
    ''''' </summary>
    ''''' <remarks></remarks>
    Private Sub SetGridDataSource()
        dgvSearchResults.DataSource = _ButtonDataTable.DefaultView
    End Sub

#Region "Method - LoadData"

    ''''' <summary>
    ''''' Load the data set with the buttons and their associated prices for all items and
    ''''' price tiers. Then load the buttons data table from this data set.
    ''''' </summary>
    ''''' <remarks></remarks>
    Private Sub LoadData()

        Dim buttonsDS As New DataSet

        buttonsDS = WizardController.Concept.GetButtonsWithPricesDataset(False)

        ' The view is sorted on ButtonId, ItemId, PriceTierId so that FindRows can search on those
        ' keys. Keys passed to FindRows must follow this same order.
        PriceView = New DataView(buttonsDS.Tables("Prices"), "", "ButtonId, ItemId, PriceTierId", _
              DataViewRowState.CurrentRows)

        For Each drProductRow As DataRow In buttonsDS.Tables("Buttons").Rows
            With drProductRow
                ' Values follow the column order of SetupButtonDataTable. The trailing 0 goes into
                ' Select, so every row starts unticked. ButtonId is the primary key, so a repeated
                ' ButtonId throws here.
                _ButtonDataTable.Rows.Add(.Item("ButtonName"), .Item("ButtonId"), .Item("ButtonDescription"), _
                                        .Item("ButtonType"), .Item("ButtonTypeName"), .Item("ItemId"), .Item("ItemName"), _
                                        .Item("ProjectId"), .Item("ProjectName"), .Item("MajorCategoryId"), _
                                        .Item("MinorCategoryId"), .Item("ItemPrice"), 0)
            End With
        Next

        ' This prices rows for CurrentPriceTierId, which the Load handler set to the first listed
        ' tier before starting the worker.
        PopulatePrices()

    End Sub
#End Region

#Region "Method - ApplyFilter"

    ''''' <summary>
    ''''' Apply the filter to the dgvSearchResults.
    ''''' </summary>
    ''''' <param name="NewFilter">The new filter to apply.</param>
    Private Sub ApplyFilter(ByVal NewFilter As String)

        If dgvSearchResults.DataSource IsNot Nothing Then
            ' Type conversion exceptions can be thrown while the filter is applied; they are caught
            ' and ignored since the filter itself still works.
            Try
                CType(dgvSearchResults.DataSource, DataView).RowFilter = NewFilter
                ' The header checkbox reflects the visible rows, so it is refreshed after every
                ' filter change.
                UpdateCheckBoxHeader()
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub ApplyFilter()


        If Not m_EnforceButtonType Then
            ' The Select = 'True' clause keeps ticked rows in view whatever the search text is.
            ' That matters because page leave and ValidateForm read only grid rows, and rows the
            ' filter drops are not in the grid. Quotes are doubled so the text stays inside its
            ' string literal, so it's becomes it''s. Empty text gives LIKE '%%', which matches
            ' every non-null value.
            ApplyFilter(String.Format _
                    ("(Select = '{5}' OR ButtonName LIKE '%{0}%' OR ButtonDescription LIKE '%{0}%' OR ItemName LIKE '%{0}%' OR ProjectName LIKE '%{0}%') AND (ButtonType = {1} OR ButtonType = {2} OR ButtonType = {3} OR ButtonType = {4}) ", _
                    Me.txtSearchWords.Text.Replace("'", "''"), Convert.ToInt32(Button.ButtonTypes.Action), _
                    Convert.ToInt32(Button.ButtonTypes.Container), Convert.ToInt32(Button.ButtonTypes.PLMWorkflow), _
                    Convert.ToInt32(Button.ButtonTypes.PrintFormat), True))
        Else
            ' When a ButtonType is held in the session, only that one type is listed. Ticked rows
            ' still pass the search-word clause.
            ApplyFilter(String.Format _
                    ("(Select = '{2}' OR ButtonName LIKE '%{0}%' OR ButtonDescription LIKE '%{0}%' OR ItemName LIKE '%{0}%' OR ProjectName LIKE '%{0}%') AND (ButtonType = {1}) ", _
                    Me.txtSearchWords.Text.Replace("'", "''"), Convert.ToInt32(WizardController.ButtonType), True))


        End If

    End Sub

#End Region

#Region "Method - SetPropertiesFromResources"

    ''''' <summary>
    ''''' Set the name/description and label properties using values from the associated resources files.
    ''''' </summary>
    ''''' <remarks></remarks>
    Private Sub SetPropertiesFromResources()

        Select Case WizardController.WizardMode
            Case WizardUtilities.WizardMode.WizardMultiRecordChange
                Title = "Select the button(s) you want to change"
        End Select

        ' Page Header Label
        Me.lblHeaderText.Text = Resources.Buttons.Text.ButtonSelectButton_lblSearch

    End Sub

#End Region

#Region "Method - PopulatePrices"

    ''''' <summary>
    ''''' Populate prices for each row in the buttons data table.
    ''''' </summary>
    ''''' <remarks>The first price tier's price is used when the current price tier
    ''''' lacks a price.</remarks>
    Private Sub PopulatePrices()

        ' A row's price comes from the current tier, else from the first tier, else 0. For
        ' example, if the chosen tier has no price and the first tier has 2.50, the grid shows
        ' 2.50.
        Dim drPrices() As DataRowView
        For Each drButtonRow As DataRow In _ButtonDataTable.Rows


            ' First, we need to populate the field for the current price tier in the price column
            drPrices = PriceView.FindRows(New Object() {drButtonRow.Item("ButtonId"), _
              drButtonRow.Item("ItemId").ToString, CurrentPriceTierId.ToString})

            ' Check to see if the current price tier has a price associated with the button
            If drPrices.Length > 0 Then
                ' Set the current price tier price in the price column
                drButtonRow.Item("ItemPrice") = drPrices(0).Item("ItemPrice")
            Else
                ' Since the current price tier does not have a price, we need to see if the
                ' first price tier does have a price associated with the button and set the
                ' price column as appropriate
                drPrices = PriceView.FindRows(New Object() {drButtonRow.Item("ButtonId"), _
                               drButtonRow.Item("ItemId").ToString, FirstPriceTierId.ToString})

                If drPrices.Length > 0 Then
                    ' Set the first price tier price in the price column
                    drButtonRow.Item("ItemPrice") = drPrices(0).Item("ItemPrice")

                Else
                    ' If we are here then we can use a 0 price
                    drButtonRow.Item("ItemPrice") = 0.0
                End If
            End If
        Next
    End Sub

#End Region

#Region "Method = UpdateCheckBoxHeader"


    '''' <summary>
    '''' Refresh and then update the grid's checkbox header to reflect the current check state of all visible rows.
    '''' </summary>
    Private Sub UpdateCheckBoxHeader()

        dgvSearchResults.Refresh()

        Dim col As DataGridViewColumn

        ' Index 12 is the Select column, the 13th column SetupButtonDataTable adds, with grid
        ' columns generated in table order. Adding or reordering table columns moves it.
        col = Me.dgvSearchResults.Columns(_CheckBoxColumnIndex)

        Using myNewCheckBoxHeader As _
                New DataGridViewCheckBoxHeaderCell(HorizontalAlignment.Left)

            col.HeaderCell = myNewCheckBoxHeader
            myNewCheckBoxHeader.UpdateState(Me.dgvSearchResults, col.Index)

            AddHandler myNewCheckBoxHeader.CheckBoxClicked, _
                AddressOf dgvCheckBoxHeader_CheckBoxClicked
        End Using

    End Sub

    '''' <summary>
    '''' Update all of the visible selected cells to the state of the CheckBoxHeader.
    '''' </summary>
    '''' <param name="sender"></param>
    '''' <param name="e"></param>
    '''' <remarks></remarks>
    Private Sub UpdateCheckBoxHeader(ByVal sender As Object, ByVal e As DataGridViewCheckBoxHeaderCellEventArgs)

        ' This local hides the class constant. The index comes from the header cell that was
        ' clicked.
        Dim _CheckBoxColumnIndex As Integer

        _CheckBoxColumnIndex = (CType(sender, DataGridViewCheckBoxHeaderCell)).ColumnIndex

        ' The sort drops the Select key while ticks change. Under "Select DESC", each new tick
        ' would move its row inside the DataView and shift the grid rows this loop is walking.
        _ButtonDataTable.DefaultView.Sort = "ButtonName ASC"

        '' Update only visible rows. We don't want to affect invisible rows.

        ' The rows are walked from the bottom: a row unticked here that the search does not
        ' match leaves the view at once, which moves only the rows below it.
        For i As Integer = dgvSearchResults.Rows.Count - 1 To 0 Step -1
            Dim dgvrItem As DataGridViewRow = dgvSearchResults.Rows(i)
            If dgvrItem.Visible Then
                dgvrItem.Cells(_CheckBoxColumnIndex).Value = e.Checked
            End If
        Next
        ' A tick set on the current row stays in that row's open edit, which the sort and the
        ' search filter do not see, so the edit is ended here.
        dgvSearchResults.BindingContext(dgvSearchResults.DataSource).EndCurrentEdit()

        ' This brings back ticked-first ordering now that every visible row has its final value.
        _ButtonDataTable.DefaultView.Sort = "Select DESC, ButtonName ASC"
        dgvSearchResults.RefreshEdit()
        displaySelectedButtonCount()
    End Sub

#End Region

    ''''' <summary>
    ''''' Set up the buttons data table.
    ''''' </summary>
    ''''' <returns>True if successful; False if not.</returns>
    ''''' <remarks></remarks>
    Private Function SetupButtonDataTable() As Boolean

        SetupButtonDataTable = False

        Dim primaryKeys(0) As DataColumn

        With _ButtonDataTable
            .Columns.Add("ButtonName", GetType(System.String))
            .Columns.Add("ButtonId", GetType(Guid))
            .Columns.Add("ButtonDescription", GetType(System.String))
            .Columns.Add("ButtonType", GetType(Int32))
            .Columns.Add("ButtonTypeName", GetType(System.String))
            .Columns.Add("ItemId", GetType(Guid))
            .Columns.Add("ItemName", GetType(System.String))
            .Columns.Add("ProjectId", GetType(Guid))
            .Columns.Add("ProjectName", GetType(System.String))
            .Columns.Add("MajorCategoryId", GetType(Guid))
            .Columns.Add("MinorCategoryId", GetType(Guid))
            .Columns.Add("ItemPrice", GetType(Decimal))
            .Columns.Add("Select", GetType(Boolean))

            ' Columns(1) is ButtonId.
            primaryKeys(0) = .Columns(1)
            .PrimaryKey = primaryKeys
        End With

        SetupButtonDataTable = True

    End Function

    ''''' <summary>
    ''''' Format the dgvSearchResults.
    ''''' </summary>
    ''''' <remarks>
    '''''     1. Set the desired columns' header texts, display indexes, widths, readonly status and default cell values.
    '''''     2. Hide any undesired columns.
    '''''     3. Sort based on ButtonName column.
    ''''' </remarks>
    Private Sub FormatGrid()

        For Each dgvcColumn As DataGridViewColumn In dgvSearchResults.Columns
            With dgvcColumn
                Select Case .DataPropertyName

                    Case "Select"

                        .HeaderText = "Select"
                        .DisplayIndex = 0
                        .Width = 60
                        ' The column is read-only so that only CellContentClick and the header
                        ' checkbox change ticks.
                        .ReadOnly = True

                    Case "ButtonName"
                        .HeaderText = "Name"
                        .DisplayIndex = 1
                        .ReadOnly = True

                    Case "ButtonDescription"
                        .HeaderText = "Description"
                        .DisplayIndex = 2
                        .ReadOnly = True
                        .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

                    Case "ButtonType"
                        .HeaderText = "Type"
                        .DisplayIndex = 3
                        .ReadOnly = True
                        ' The default column width is 100, so Type ends at 65.
                        .Width -= 35

                    Case "ItemName"
                        .HeaderText = "Item"
                        .DisplayIndex = 4
                        .ReadOnly = True

                    Case "ProjectName"
                        .HeaderText = "Project"
                        .DisplayIndex = 5
                        .ReadOnly = True

                    Case "ItemPrice"
                        .HeaderText = "Price"
                        .DisplayIndex = 6
                        .ReadOnly = True
                        ' N2 gives two decimals with group separators, for example 1234.5 shows as
                        ' 1,234.50 under en-US.
                        .DefaultCellStyle.Format = "N2"

                    Case Else
                        .Visible = False
                End Select
            End With
        Next

        ' This name sort is replaced by the ticked-first DefaultView sort once loading completes.
        dgvSearchResults.Sort(dgvSearchResults.Columns("ButtonName"), System.ComponentModel.ListSortDirection.Ascending)
        dgvSearchResults.Refresh()
    End Sub

#End Region

#Region "Overrides"

    ''''' <summary>
    ''''' Determine if the form is valid by checking that at least one button is selected.
    ''''' </summary>
    ''''' <returns>True if Ok; False if not.</returns>
    ''''' <remarks></remarks>
    Public Overrides Function ValidateForm() As Boolean
        ' At least one ticked row is needed to move on. Ticked rows always remain in the grid
        ' because of the filter's Select clause.
        ValidateForm = False

        For Each dgvrItem As DataGridViewRow In dgvSearchResults.Rows
            If dgvrItem.Cells("Select").Value IsNot DBNull.Value Then
                If dgvrItem.Cells("Select").Value = True Then
                    ValidateForm = True
                End If
            End If
        Next

    End Function

#End Region

End Class
