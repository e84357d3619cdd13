' A dialog that imports item prices from a CSV file into the current concept's price tiers. On
' load, one background worker reads the header row to build the columns of _ItemPriceDataTable,
' types them, loads the data rows and reorders the columns. It then fetches the concept's price
' tiers and checks every tier and item named in the file. Each problem is added as a row to
' _ErrorTable, which replaces the data in the grid when the checks fail. On success the grid shows
' a copy of the data, filtered by a tier combo box; OK asks for a reason and comment, then a
' second worker writes the changed price levels, logs each change and reloads the concept's items.
' CurrentConcept and CsvFileFolderPath must be set before the form loads, because Load starts the
' first worker at once.
Imports Cyvofen.MELVAVEL.DataObjects
Imports Cyvofen.MELVAVEL.Wizards.Resources
Imports TorreTo.Data
Imports System.Text.RegularExpressions
Imports TorreTo.Data.Authentication
Imports System.IO

Public Class ImportItemPrices

    ''' <summary>
    ''' Parsed CSV rows. Column names come from the header line and are typed and reordered after
    ''' loading. Validation temporarily sets this table's own DefaultView.RowFilter, so the grid and
    ''' combo box are bound to copies instead.
    ''' </summary>
    Private _ItemPriceDataTable As New DataTable
    ''' <summary>
    ''' Has two string columns, Error and Detail, added by SetupErrorTable. Each load or validation
    ''' step that fails adds one row here, and the grid is bound to this table when validation
    ''' fails.
    ''' </summary>
    Private _ErrorTable As New DataTable
    ''' <summary>
    ''' Set only when SaveItemPrices throws; the save completion handler then shows it in
    ''' lblErrorMessage.
    ''' </summary>
    Private _ErrorMessage As String = String.Empty
    ''' <summary>
    ''' Reason and comment entered in the change-reason dialog; every change logged during one save
    ''' carries the same pair.
    ''' </summary>
    Private _Reason As String = String.Empty
    Private _Comment As String = String.Empty
    ''' <summary>
    ''' Every price tier of the concept, disabled ones included, fetched in DoWork once the CSV has
    ''' loaded. Both validation and saving resolve PriceTierId values against this list.
    ''' </summary>
    Private _ConceptPriceTiers As IEnumerable(Of PriceTier)

    ''' <summary>
    ''' Concept whose items and tiers the CSV rows are matched against; the workers read it, so it
    ''' must be set before Load.
    ''' </summary>
    Private _CurrentConcept As Concept
    Property CurrentConcept() As Concept
        Get
            Return _CurrentConcept
        End Get
        Set(ByVal value As Concept)
            _CurrentConcept = value
        End Set
    End Property

    Private _CsvFileFolderPath As String = String.Empty
    ''' <summary>
    ''' Full path of the CSV file itself, passed to File.ReadAllLines, which reads it once for the
    ''' header and again for the data.
    ''' </summary>
    Property CsvFileFolderPath() As String
        Get
            Return _CsvFileFolderPath
        End Get
        Set(ByVal value As String)
            _CsvFileFolderPath = value
        End Set
    End Property

    ''' <summary>
    ''' The error table must have its columns before the worker starts, since any load step may add
    ''' rows to it. The IsBusy check keeps RunWorkerAsync from being called on a running worker.
    ''' </summary>
    Private Sub ImportPrices_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetPropertiesFromResource()
        SetupErrorTable()
        '
        If bwTask.IsBusy <> True Then
            dgvItemPrices.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            bwTask.RunWorkerAsync()
        End If
        '
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. If LoadCSV fails, e.Result stays Nothing, CBool(Nothing) is
    ''' False, and the completion handler shows the error table. Reporting 50 marks the switch from
    ''' loading to validating.
    ''' </summary>
    Private Sub bwTask_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwTask.DoWork
        If LoadCSV() Then
            _ConceptPriceTiers = CurrentConcept.GetAllPriceTiersIncludeDisabled()
            bwTask.ReportProgress(50)
            e.Result = ValidateCSVData()
        End If
    End Sub

    ''' <summary>
    ''' 50 is the only value ever reported. This handler runs on the UI thread, so the label can be
    ''' changed here.
    ''' </summary>
    Private Sub bwTask_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwTask.ProgressChanged
        If e.ProgressPercentage = 50 Then
            lblLoadingPriceData.Text = "Validating item price data. Please wait..."
        End If
    End Sub

    ''' <summary>
    ''' Result is True only when loading and validation both succeeded. The results label compares
    ''' grid rows with all loaded rows, e.g. "12 out of 40" once a tier filter is applied. OK_Button
    ''' is enabled only in the success branch.
    ''' </summary>
    Private Sub bwTask_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwTask.RunWorkerCompleted
        If CBool(e.Result) Then
            SetGridDataSource()
            FormatGrid()
            SetComboboxDataSource()
            '
            lblResults.Text = String.Format("Results: {0} out of {1} item(s) displayed", dgvItemPrices.Rows.Count, _ItemPriceDataTable.Rows.Count)
            '
            lblLoadingPriceData.Visible = False
            OK_Button.Enabled = True
        Else
            ' On failure the grid is bound straight to _ErrorTable; FormatGrid shows only its
            ' Error and Detail columns.
            lblLoadingPriceData.Visible = False
            lblErrorMessage.Text = "Unable to import your price changes. Please review all errors."
            dgvItemPrices.DataSource = _ErrorTable
            FormatGrid()

        End If

        dgvItemPrices.Cursor = Cursors.Default
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prevents a second save from starting while one is running.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If bwSaveImportData.IsBusy <> True Then
            Save()
        End If
    End Sub

    ''' <summary>
    ''' Three cases: still loading, saving, or idle. During a save each ItemPrices is saved as soon
    ''' as it is processed, so cancelling only stops at the next CSV row and earlier changes stay
    ''' saved. Close is called right after CancelAsync without waiting for the worker.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        If bwTask.IsBusy = True Then
            If MessageBox.Show("Cancel Import?", "Import Item Prices", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                bwTask.CancelAsync()
                DialogResult = Windows.Forms.DialogResult.Cancel
                dgvItemPrices.Cursor = Cursors.Default
                Me.Cursor = Cursors.Default
                Close()
            End If
        ElseIf bwSaveImportData.IsBusy = True Then
            If MessageBox.Show("Some items have already been saved to the database. Are you sure you want to cancel?", "Import Item Prices", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                bwSaveImportData.CancelAsync()
                DialogResult = Windows.Forms.DialogResult.Cancel
                dgvItemPrices.Cursor = Cursors.Default
                Me.Cursor = Cursors.Default
                Close()
            End If
        Else
            DialogResult = Windows.Forms.DialogResult.Cancel
            dgvItemPrices.Cursor = Cursors.Default
            Me.Cursor = Cursors.Default
            Close()
        End If

    End Sub

    Private Sub cmbPriceTiers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPriceTiers.SelectedIndexChanged
        ' SelectedIndex is -1 while the combo has no data source, for example just after
        ' SetComboboxDataSource clears it; SelectedValue would then be Nothing.
        If cmbPriceTiers.SelectedIndex <> -1 Then
            ApplyFilter()
        End If
    End Sub

#Region " Save "

    ''' <summary>
    ''' The modal reason dialog comes first; if it is not closed with OK, nothing is saved. Reason
    ''' and comment are stored before the worker starts so the worker thread can read them.
    ''' </summary>
    Private Sub Save()
        Dim changeReason As New ImportItemPriceChangeReason With {.CurrentConcept = CurrentConcept}
        If changeReason.ShowDialog() = Windows.Forms.DialogResult.OK Then
            _Reason = changeReason.Reason
            _Comment = changeReason.Comment
            '
            dgvItemPrices.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            bwSaveImportData.RunWorkerAsync()
        End If
    End Sub

    Private Sub bwSaveImportData_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwSaveImportData.DoWork
        SaveItemPrices(e)
    End Sub

    ''' <summary>
    ''' The cursor is reset for both outcomes. On failure the form stays open and shows the
    ''' exception message caught by SaveItemPrices.
    ''' </summary>
    Private Sub bwSaveImportData_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwSaveImportData.RunWorkerCompleted

        dgvItemPrices.Cursor = Cursors.Default
        Me.Cursor = Cursors.Default

        If CBool(e.Result) Then
            MessageBox.Show("Import Item Prices Complete.", "Import Item Prices", MessageBoxButtons.OK, MessageBoxIcon.Information)
            DialogResult = Windows.Forms.DialogResult.OK
            Close()
        Else
            lblErrorMessage.Text = _ErrorMessage
        End If

    End Sub

    ''' <summary>
    ''' e.Result starts False, so a cancellation or an exception reports failure. For each CSV row
    ''' the tier and item are looked up again by id and number, then every ItemPrices entry for that
    ''' item in the tier is updated level by level and saved. A single ChangeDate is used for every
    ''' change of one import.
    ''' </summary>
    Private Sub SaveItemPrices(ByVal e As System.ComponentModel.DoWorkEventArgs)
        e.Result = False
        Dim ChangeDate As DateTime = System.DateTime.Now

        Try

            ' Iterates over a copy of the table, so the loop works from a snapshot of the loaded
            ' rows.
            For Each row As DataRow In _ItemPriceDataTable.Copy.Rows

                If bwSaveImportData.CancellationPending Then
                    Exit Sub
                End If

                Dim priceTierId As Guid = CType(row("PriceTierId"), Guid)
                Dim posiItemNum As Integer = CInt(row("POSiItemNum"))
                Dim pricetier As PriceTier = _ConceptPriceTiers.Where(Function(x) x.ID.Equals(priceTierId)).FirstOrDefault
                Dim item As Item = _CurrentConcept.Items.Where(Function(x) x.Number.Equals(posiItemNum)).FirstOrDefault
                ' ToList keeps every ItemPrices entry for the item in the tier, and each one gets
                ' the same CSV prices.
                Dim itemPriceList As List(Of ItemPrices) = pricetier.Items.Where(Function(x) x.ItemID.Equals(item.ID)).ToList

                For Each itemPrice As ItemPrices In itemPriceList

                    ' Example: CSV Price3 = 4.5 and stored level 3 = 4.25, so level 3 becomes 4.5
                    ' and a 4.25 to 4.5 change is logged. Levels missing from Prices are skipped
                    ' even when the CSV has a value. The column name is built as "Price" plus the
                    ' level, so levels above 10 have no column and throw; the Catch reports that.
                    For Pricelevel As Integer = 1 To DataObjects.PriceTier.PriceLevelCount

                        If itemPrice.Prices.Keys.Contains(Pricelevel) Then

                            Dim OriginalPrice As Double = Convert.ToDouble(itemPrice.Prices.Item(Pricelevel).Price)
                            Dim NewPrice As Double = CDbl(row(String.Format("Price{0}", Pricelevel.ToString)))

                            ' Exact Double comparison: "4.50" in the file parses to the same value
                            ' as a stored 4.5, so no change is logged for it.
                            If NewPrice <> OriginalPrice Then
                                'update
                                itemPrice.Prices.Item(Pricelevel).Price = NewPrice

                                'Log
                                LogPriceChange(ChangeDate, _Reason, _Comment, pricetier.ID, pricetier.Name, item.ID, item.Name, item.Number, Pricelevel, OriginalPrice, NewPrice)

                            End If
                        End If
                    Next Pricelevel
                    ' Saved even when no level changed. An exception on a later row leaves earlier
                    ' saves in place.
                    itemPrice.Save(True)
                Next
            Next

            ' Reloads the concept's items once, after all rows are written.
            _CurrentConcept.LoadItems(True)
            e.Result = True

        Catch ex As Exception
            _ErrorMessage = ex.Message
        End Try
    End Sub

#End Region

#Region " Data Source "

    ''' <summary>
    ''' The grid gets the DefaultView of a copy, so the combo filter never touches the view that
    ''' validation uses. lblResults still counts totals from the original table.
    ''' </summary>
    Private Sub SetGridDataSource()
        dgvItemPrices.DataSource = _ItemPriceDataTable.Copy.DefaultView
    End Sub

    ''' <summary>
    ''' The data source is cleared before the members are set, so the members are not checked
    ''' against the old list.
    ''' </summary>
    Private Sub SetComboboxDataSource()
        cmbPriceTiers.DataSource = Nothing
        cmbPriceTiers.DisplayMember = "PriceTierName"
        cmbPriceTiers.ValueMember = "PriceTierId"

        ' ToTable(True, ...) keeps distinct id/name pairs; e.g. 30 rows spread over 3 tiers give 3
        ' entries.
        cmbPriceTiers.DataSource = _ItemPriceDataTable.Copy.DefaultView.ToTable(True, "PriceTierId", "PriceTierName")
    End Sub

#End Region

#Region " Validating data "

    ''' <summary>
    ''' The order matters. Columns must exist before they are typed. DataType can't be changed once
    ''' the table holds rows, so typing comes before loading; Rows.Add then converts each text value
    ''' to Guid, Int32 or Double. Ordinals are set last. Each step has already added its own error
    ''' row when it returns False.
    ''' </summary>
    Private Function LoadCSV() As Boolean
        Dim success As Boolean = False

        If LoadCSVSchema() = True Then
            If SetColumnDataType() = True Then
                If LoadCSVData() = True Then
                    success = SetColumnOrdinal()
                End If
            End If
        End If

        Return success

    End Function

    ''' <summary>
    ''' Splits the header line on every comma, with no quote handling, and adds one column per name.
    ''' Names must match those used later (PriceTierId, POSiItemNum, Price1 and so on), or
    ''' SetColumnDataType fails. An empty file makes First throw, which is caught here, as is a
    ''' duplicate column name.
    ''' </summary>
    Private Function LoadCSVSchema() As Boolean
        Dim success As Boolean = False

        Try
            '
            Dim columns = (From x In (From x In File.ReadAllLines(CsvFileFolderPath)
                                      Select x.Split(","c)
                                      ).First.ToArray
                           Select New DataColumn(x)
                           ).ToArray
            '
            _ItemPriceDataTable.Columns.AddRange(columns)
            success = True
            '
        Catch ex As Exception
            _ErrorTable.Rows.Add("Error loading csv data.", String.Format("{0}", ex.Message))
        End Try
        Return success
    End Function

    Private Function LoadCSVData() As Boolean
        Dim success As Boolean = False
        ' Matches a comma only when an even number of quote characters follows it up to the end of
        ' the line, so the comma lies outside any quoted field. Example: a,"b,c",d splits into a,
        ' "b,c" and d; the quotes are stripped afterwards.
        Dim pattern As String = String.Format(",(?=(?:[^{0}]*{0}[^{0}]*{0})*[^{0}]*$)", ControlChars.Quote)

        Try
            ' Skip(1) drops the header line.
            Dim lines = (From x In File.ReadAllLines(CsvFileFolderPath).Skip(1)
                              ).ToArray

            For Each text As String In lines
                If bwTask.CancellationPending Then
                    Exit Try
                End If
                '
                Dim x = Regex.Split(text, pattern)
                '
                _ItemPriceDataTable.Rows.Add({x(0).ToString.Replace("""", String.Empty),
                                             x(1).ToString.Replace("""", String.Empty),
                                             x(2).ToString.Replace("""", String.Empty),
                                             x(3).ToString.Replace("""", String.Empty),
                                             x(4).ToString.Replace("""", String.Empty),
                                             x(5).ToString.Replace("""", String.Empty),
                                             x(6).ToString.Replace("""", String.Empty),
                                             x(7).ToString.Replace("""", String.Empty),
                                             x(8).ToString.Replace("""", String.Empty),
                                             x(9).ToString.Replace("""", String.Empty),
                                             x(10).ToString.Replace("""", String.Empty),
                                             x(11).ToString.Replace("""", String.Empty),
                                             x(12).ToString.Replace("""", String.Empty),
                                             x(13).ToString.Replace("""", String.Empty)})
            Next

            success = True
            '
        Catch ex As Exception
            _ErrorTable.Rows.Add("Error loading csv data.", String.Format("{0}", ex.Message))
        End Try
        Return success
    End Function

    ''' <summary>
    ''' Checks each distinct tier in the file. An unknown tier is recorded and the loop goes on, so
    ''' one pass collects every error; ANDing keeps the result False after any failure.
    ''' </summary>
    Private Function ValidateCSVData() As Boolean
        Dim success As Boolean = True

        Try
            For Each row As DataRow In _ItemPriceDataTable.Copy.DefaultView.ToTable(True, "PriceTierId", "PriceTierName").Rows
                If bwTask.CancellationPending Then
                    Exit Function
                End If

                Dim priceTierId As Guid = CType(row("PriceTierId"), Guid)
                Dim pricetier As PriceTier = _ConceptPriceTiers.Where(Function(x) x.ID.Equals(priceTierId)).FirstOrDefault
                If pricetier IsNot Nothing Then
                    success = success And ValidatePriceTierItems(pricetier)
                Else
                    _ErrorTable.Rows.Add("Price Tier does not exist.", String.Format("Price Tier: {0} ({1})", row("PriceTierName"), row("PriceTierId")))
                    success = success And False
                End If
            Next
            '
        Catch ex As Exception
            _ErrorTable.Rows.Add("Error validating CSV data.", String.Format("{0}", ex.Message))
            success = False
        End Try
        Return success
    End Function

    ''' <summary>
    ''' Filters the shared table's DefaultView to this tier, snapshots the matching rows with
    ''' ToTable, and clears the filter at the end. Each row must name an item number that exists in
    ''' the concept, and that item must be in this tier; each failing row adds its own error row.
    ''' </summary>
    Private Function ValidatePriceTierItems(ByVal priceTier As PriceTier) As Boolean
        Dim success As Boolean = True

        _ItemPriceDataTable.DefaultView.RowFilter = String.Format("PriceTierId = '{0}'", priceTier.ID.ToString)
        For Each row As DataRow In _ItemPriceDataTable.DefaultView.ToTable.Rows
            If bwTask.CancellationPending Then
                Exit Function
            End If

            Dim PosiItemNum As Integer = CInt(row("POSiItemNum"))
            Dim item As Item = CurrentConcept.Items.Where(Function(x) x.Number.Equals(PosiItemNum)).FirstOrDefault
            If item IsNot Nothing Then

                Dim ItemPrices As ItemPrices = priceTier.Items.Where(Function(x) x.ItemID.Equals(item.ID)).FirstOrDefault
                If ItemPrices Is Nothing Then
                    _ErrorTable.Rows.Add("Item does not exist in the price tier.", String.Format("Price Tier: {0} ({1}), Item: {2}, Number: {3}.", row("PriceTierName"), row("PriceTierId"), row("ItemName"), row("POSiItemNum")))
                    success = False
                End If

            Else
                _ErrorTable.Rows.Add("Item does not exist in the concept.", String.Format("Item: {0}, Number: {1}.", row("ItemName"), row("POSiItemNum")))
                success = False
            End If
        Next
        _ItemPriceDataTable.DefaultView.RowFilter = String.Empty

        Return success
    End Function

    ''' <summary>
    ''' A header name missing from the file makes Columns(...) return Nothing; the resulting
    ''' exception is caught and recorded.
    ''' </summary>
    Private Function SetColumnDataType() As Boolean
        Dim success As Boolean
        '
        Try
            With _ItemPriceDataTable
                .Columns("PriceTierId").DataType = Type.GetType("System.Guid")
                .Columns("PriceTierName").DataType = Type.GetType("System.String")
                .Columns("POSiItemNum").DataType = Type.GetType("System.Int32")
                .Columns("ItemName").DataType = Type.GetType("System.String")
                .Columns("Price1").DataType = Type.GetType("System.Double")
                .Columns("Price2").DataType = Type.GetType("System.Double")
                .Columns("Price3").DataType = Type.GetType("System.Double")
                .Columns("Price4").DataType = Type.GetType("System.Double")
                .Columns("Price5").DataType = Type.GetType("System.Double")
                .Columns("Price6").DataType = Type.GetType("System.Double")
                .Columns("Price7").DataType = Type.GetType("System.Double")
                .Columns("Price8").DataType = Type.GetType("System.Double")
                .Columns("Price9").DataType = Type.GetType("System.Double")
                .Columns("Price10").DataType = Type.GetType("System.Double")
            End With
            success = True
        Catch ex As Exception
            _ErrorTable.Rows.Add("Error loading csv data.", String.Format("{0}", ex.Message))
            success = False
        End Try
        '
        Return success
    End Function

    ''' <summary>
    ''' Sets a fixed display order whatever the header order was. Any extra header columns end up
    ''' after Price10, and FormatGrid hides them.
    ''' </summary>
    Private Function SetColumnOrdinal() As Boolean
        Dim success As Boolean
        '
        Try
            With _ItemPriceDataTable
                .Columns("PriceTierId").SetOrdinal(0)
                .Columns("PriceTierName").SetOrdinal(1)
                .Columns("POSiItemNum").SetOrdinal(2)
                .Columns("ItemName").SetOrdinal(3)
                .Columns("Price1").SetOrdinal(4)
                .Columns("Price2").SetOrdinal(5)
                .Columns("Price3").SetOrdinal(6)
                .Columns("Price4").SetOrdinal(7)
                .Columns("Price5").SetOrdinal(8)
                .Columns("Price6").SetOrdinal(9)
                .Columns("Price7").SetOrdinal(10)
                .Columns("Price8").SetOrdinal(11)
                .Columns("Price9").SetOrdinal(12)
                .Columns("Price10").SetOrdinal(13)
            End With
            success = True
        Catch ex As Exception
            _ErrorTable.Rows.Add("Error loading csv data.", String.Format("{0}", ex.Message))
            success = False
        End Try
        '
        Return success
    End Function

#End Region

#Region " Error Table "

    ''' <summary>
    ''' Called once, on load; adding the same column names a second time would throw.
    ''' </summary>
    Private Sub SetupErrorTable()
        With _ErrorTable
            .Columns.Add("Error", Type.GetType("System.String"))
            .Columns.Add("Detail", Type.GetType("System.String"))
        End With
    End Sub

#End Region

#Region " Filtering "

    ''' <summary>
    ''' SelectedValue is the tier's Guid, built into a DataView filter string such as "PriceTierId =
    ''' '…'".
    ''' </summary>
    Private Sub ApplyFilter()
        ApplyFilter(String.Format("PriceTierId = '{0}'", cmbPriceTiers.SelectedValue.ToString))
    End Sub

    ''' <summary>
    ''' The cast expects the DataView set by SetGridDataSource. Any exception is swallowed, which
    ''' leaves the filter and the results label unchanged.
    ''' </summary>
    Private Sub ApplyFilter(ByVal NewFilter As String)
        If dgvItemPrices.DataSource IsNot Nothing Then
            Try
                CType(dgvItemPrices.DataSource, DataView).RowFilter = NewFilter

                dgvItemPrices.Refresh()
                '
                lblResults.Text = String.Format("Results: {0} out of {1} item(s) displayed", dgvItemPrices.Rows.Count, _ItemPriceDataTable.Rows.Count)
            Catch
                'do nothing
            End Try
        End If
    End Sub

#End Region

#Region " Grid "

    ''' <summary>
    ''' Matches columns by DataPropertyName, so the same method formats both the item grid and the
    ''' error grid. Tier columns are hidden because the combo box selects the tier, and unknown
    ''' columns are hidden too. Every visible column is read-only and grey, so the grid is only a
    ''' preview of the file.
    ''' </summary>
    Private Sub FormatGrid()
        For Each column As DataGridViewColumn In dgvItemPrices.Columns
            With column
                Select Case .DataPropertyName
                    Case "PriceTierId"
                        .Visible = False
                    Case "PriceTierName"
                        .Visible = False
                    Case "POSiItemNum"
                        .HeaderText = "Number"
                        .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                        .ReadOnly = True
                        .DefaultCellStyle.BackColor = Color.Gainsboro
                    Case "ItemName"
                        .HeaderText = "Name"
                        .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                        .ReadOnly = True
                        .DefaultCellStyle.BackColor = Color.Gainsboro
                    Case "Price1"
                        .HeaderText = "Price(1)"
                        .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                        .ReadOnly = True
                        .DefaultCellStyle.BackColor = Color.Gainsboro
                    Case "Price2"
                        .HeaderText = "Price(2)"
                        .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                        .ReadOnly = True
                        .DefaultCellStyle.BackColor = Color.Gainsboro
                    Case "Price3"
                        .HeaderText = "Price(3)"
                        .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                        .ReadOnly = True
                        .DefaultCellStyle.BackColor = Color.Gainsboro
                    Case "Price4"
                        .HeaderText = "Price(4)"
                        .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                        .ReadOnly = True
                        .DefaultCellStyle.BackColor = Color.Gainsboro
                    Case "Price5"
                        .HeaderText = "Price(5)"
                        .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                        .ReadOnly = True
                        .DefaultCellStyle.BackColor = Color.Gainsboro
                    Case "Price6"
                        .HeaderText = "Price(6)"
                        .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                        .ReadOnly = True
                        .DefaultCellStyle.BackColor = Color.Gainsboro
                    Case "Price7"
                        .HeaderText = "Price(7)"
                        .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                        .ReadOnly = True
                        .DefaultCellStyle.BackColor = Color.Gainsboro
                    Case "Price8"
                        .HeaderText = "Price(8)"
                        .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                        .ReadOnly = True
                        .DefaultCellStyle.BackColor = Color.Gainsboro
                    Case "Price9"
                        .HeaderText = "Price(9)"
                        .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                        .ReadOnly = True
                        .DefaultCellStyle.BackColor = Color.Gainsboro
                    Case "Price10"
                        .HeaderText = "Price(10)"
                        .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                        .ReadOnly = True
                        .DefaultCellStyle.BackColor = Color.Gainsboro
                    Case "Error"
                        .HeaderText = "Error"
                        .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                        .ReadOnly = True
                        .DefaultCellStyle.BackColor = Color.Gainsboro
                    Case "Detail"
                        .HeaderText = "Detail"
                        .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                        .ReadOnly = True
                        .DefaultCellStyle.BackColor = Color.Gainsboro
                    Case Else
                        .Visible = False
                End Select

            End With
        Next
        dgvItemPrices.Refresh()
    End Sub

#End Region

    ''' <summary>
    ''' Writes one tracking record per changed price level and saves it at once, before the owning
    ''' ItemPrices is saved. The current user's id and name are stamped on each record, and the item
    ''' number arrives as a string and is converted back with CInt.
    ''' </summary>
    Private Sub LogPriceChange(ByVal changeDate As DateTime, ByVal reason As String, ByVal comment As String, ByVal priceTierId As Guid, ByVal priceTierName As String, ByVal itemId As Guid, ByVal itemName As String, ByVal itemNumber As String, ByVal priceLevel As Integer, ByVal originalPrice As Double, ByVal newPrice As Double)
        Dim change As New ItemPricesChangeTracking With {.ChangeTrackingId = System.Guid.NewGuid,
                                                                .ChangeDate = changeDate,
                                                                .UserId = Security.CurrentUser.ID,
                                                                .UserName = Security.CurrentUser.Name,
                                                                .Reason = reason,
                                                                .Comment = comment,
                                                                .PriceTierId = priceTierId,
                                                                .PriceTierName = priceTierName,
                                                                .ItemId = itemId,
                                                                .ItemName = itemName,
                                                                .ItemNumber = CInt(itemNumber),
                                                                .PriceLevel = priceLevel,
                                                                .OriginalPrice = originalPrice,
                                                                .NewPrice = newPrice}
        change.Save(True)
    End Sub

#Region " Set Properties From Resource "

    ''' <summary>
    ''' Sets the loading message shown while the first worker runs; the progress handler later
    ''' replaces it with the validating message.
    ''' </summary>
    Private Sub SetPropertiesFromResource()
        pctHeaderImage.Image = PriceTiers.Images.PriceTier_24x24
        lblLoadingPriceData.Text = "Loading item price data. Please wait..."
        lblErrorMessage.Text = String.Empty
        lblResults.Text = String.Empty
    End Sub

#End Region


End Class
