Imports TorreTo.TorreTo.File
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects
Imports System.Text
Imports log4net
<System.ComponentModel.ToolboxItem(False)> _
Public Class GlobalItemEnterMultiple
    Inherits WizardPage

#Region "Private Member Variables"
    Private m_GlobalItemsTable As DataTable
    Private m_IsLoading As Boolean
    Private m_MayProceedToNextPage As Boolean = True
    Private m_CurrentCellDefaultText As String = ""
    Private currentMouseOverRow As Integer
    Private m_RightDownRow As Integer
    Private m_NewRowColumn As Integer = -1
    Private m_EndingRows As Boolean
#End Region 'Private Member Variables

#Region "Private Properties"
    Private Property GlobalItemsTable() As DataTable
        Get
            Return m_GlobalItemsTable
        End Get
        Set(ByVal value As DataTable)
            m_GlobalItemsTable = value
        End Set
    End Property
    Private Property IsLoading() As Boolean
        Get
            Return m_IsLoading
        End Get
        Set(ByVal value As Boolean)
            m_IsLoading = value
        End Set
    End Property
    Private ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            ' This is read from the wizard session under ConceptRef on every access.
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
    End Property
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

#End Region 'Private Properties

#Region "Private Methods"

    Private Sub GlobalItemEnterMultiple_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        IsLoading = True
        Dock = DockStyle.Fill
        MustValidateForm = True
        NextPage = GetType(GlobalItemSaveExit)

        'Create GlobalItemsTable
        GlobalItemsTable = New DataTable
        CreateTableSchema(GlobalItemsTable)

        'Set DataGrid's Datasource to the DataTable
        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            ' Modify mode binds the grid to the concept's own table; Add mode binds it to the
            ' empty GlobalItemsTable, for the new global items only.
            dgvGlobalItems.DataSource = Concept.GlobalItemsDataTable.DefaultView
        ElseIf WizardMode = WizardUtilities.WizardMode.WizardAdd Then
            dgvGlobalItems.DataSource = GlobalItemsTable.DefaultView
        End If
        IsLoading = False
    End Sub

    Private Sub GlobalItemEnterMultiple_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResource()
        lblErrorMessage.Visible = False
        FormatGrid()
    End Sub

    Private Sub GlobalItemEnterMultiple_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        If ValidateForm() Then
            'Get a table with the data from the grid
            Dim view As DataView = dgvGlobalItems.DataSource
            If Frame.WizardSession.ContainsKey("GlobalItems") Then
                Frame.WizardSession.Item("GlobalItems") = view.ToTable
            Else
                Frame.WizardSession.Add("GlobalItems", view.ToTable)
            End If
        End If
    End Sub

    Private Sub SetPropertiesFromResource()
        Title = "Add or modify existing global items"
        If WizardMode = WizardUtilities.WizardMode.WizardAdd Then
            HeaderTitle = "Adding a new global items"
        ElseIf WizardMode = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = "Managing global items"
        End If
    End Sub

    'Creates the schema for the temporary global item data table.
    Private Sub CreateTableSchema(ByRef GlobalItemsDataTable As DataTable)
        With GlobalItemsDataTable.Columns
            ' Columns added without a type hold Strings. OriginalGlobalItemNumber lets
            ' CellValueChanged tell an edited number from an unchanged one.
            .Add("GlobalItemId", GetType(System.Guid))
            .Add("GlobalItemName")
            .Add("GlobalItemDescription")
            .Add("GlobalItemNumber", GetType(Integer))
            .Add("GlobalItemAlternateNumber", GetType(Integer))
            .Add("IsDirty", GetType(Boolean))
            .Add("HasDuplicateNamedItem", GetType(Boolean))
            .Add("ConceptNames")
            .Add("OriginalGlobalItemNumber", GetType(Integer))
        End With
    End Sub

    Private Sub LoadExistingGlobalItems(ByRef GlobalItemsDataTable As DataTable)
        'Create info variables for the loop
        Dim NewRow As DataRow
        Dim HasDuplicateNamedItem As Boolean = False
        Dim numDups As Integer = 0
        Dim iteration As Integer = 0
        Dim ConceptNames As String = ""

        'Get existing items from the concept object and add to the grid
        For Each row As DataRow In Concept.GlobalItemsDataTable.Rows
            ' Rows are created by GlobalItemsTable, and DataTable rejects rows made by another
            ' table, so the table passed in must be that one. IsDirty is left DBNull.
            NewRow = GlobalItemsTable.NewRow
            'Load row
            NewRow("GlobalItemId") = row("GlobalItemId")
            NewRow("GlobalItemName") = row("GlobalItemName")
            NewRow("GlobalItemDescription") = row("GlobalItemDescription")
            NewRow("GlobalItemNumber") = row("GlobalItemNumber")
            NewRow("GlobalItemAlternateNumber") = row("GlobalItemAlternateNumber")
            ' CBool throws if the source value is DBNull.
            NewRow("HasDuplicateNamedItem") = CBool(row("HasDuplicateNamedItem"))
            NewRow("OriginalGlobalItemNumber") = row("OriginalGlobalItemNumber")
            NewRow("ConceptNames") = row("ConceptNames")
            GlobalItemsDataTable.Rows.Add(NewRow)
        Next
    End Sub

    'Takes the file name of a csv file as an input parameter, and adds the global items to the existing ones
    'according to the attributes of the CSV file.
    Private Sub ProcessCsvFile(ByVal strFileName As String)
        'Create a new file reader
        Dim dsrDelReader As New DelimitedStreamReader(strFileName, ","c)

        Try
            Dim csvRow As DataRow
            Dim number As Integer
            ' The rows go to the table that the grid shows, which Modify mode takes from the concept.
            Dim table As DataTable = CType(dgvGlobalItems.DataSource, DataView).Table
            'Loop through each line of the file
            While dsrDelReader.ReadLine
                'Create a new row
                csvRow = table.NewRow

                'Load values into the row for each comma seperated value on the line
                csvRow.Item("GlobalItemName") = dsrDelReader.Columns(0)
                csvRow.Item("GlobalItemDescription") = dsrDelReader.Columns(1)
                ' The number columns are typed Integer: a field that is empty or not a whole number
                ' leaves its cell empty, and Next then asks for a missing global number.
                csvRow.Item("GlobalItemNumber") = If(Integer.TryParse(dsrDelReader.Columns(2), number), CObj(number), DBNull.Value)
                csvRow.Item("GlobalItemAlternateNumber") = If(Integer.TryParse(dsrDelReader.Columns(3), number), CObj(number), DBNull.Value)

                'Add the current row to the table of global items
                table.Rows.Add(csvRow)
            End While
        Finally
            'Dispose of file reader object
            dsrDelReader.Dispose()
        End Try
    End Sub

    'Sets the look of the datagrid.
    Private Sub FormatGrid()
        If dgvGlobalItems.Rows.Count = 0 Then
            ' Load is rerun when the grid is empty. This rebuilds GlobalItemsTable and rebinds the
            ' grid.
            GlobalItemEnterMultiple_Load(New Object, New EventArgs)
        End If
        ' The bound table must have every column named below.
        dgvGlobalItems.Columns("GlobalItemId").Visible = False
        dgvGlobalItems.Columns("GlobalItemName").HeaderText = "Global Item"
        dgvGlobalItems.Columns("GlobalItemDescription").HeaderText = "Global Description"
        dgvGlobalItems.Columns("GlobalItemNumber").HeaderText = "Global Number"
        dgvGlobalItems.Columns("GlobalItemAlternateNumber").HeaderText = "Global Alternate Number"
        dgvGlobalItems.Columns("IsDirty").Visible = False
        dgvGlobalItems.Columns("HasDuplicateNamedItem").Visible = False
        dgvGlobalItems.Columns("ConceptNames").HeaderText = "Concepts"
        dgvGlobalItems.Columns("ConceptNames").ReadOnly = True
        dgvGlobalItems.Columns("OriginalGlobalItemNumber").Visible = False
    End Sub

    'Performs data validation.  Returns a Boolean for whether the data is valid
    'and displays the offending lines in the error label.
    Public Overrides Function ValidateForm() As Boolean
        Dim isValid As Boolean = True
        Dim errorMessages As New StringBuilder
        Dim matchingRows() As DataRow
        ' ToTable copies only the rows visible under the RowFilter, and the table taken on leave is
        ' the one saved: a search filter is cleared first, as a number typed during a search clears
        ' it, so that the rows it hides are validated and kept.
        ' Under Mono the grid shows its new row below all the view's rows (see RowEnter): the row being
        ' added is ended and the rows left blank are dropped first, in the same pass.
        Dim filtered As Boolean = CType(dgvGlobalItems.DataSource, DataView).RowFilter <> String.Empty
        If filtered OrElse dgvGlobalItems.Rows.Count > CType(dgvGlobalItems.DataSource, DataView).Count Then EndAddedRows(Nothing, filtered)
        Dim DT As DataTable = CType(dgvGlobalItems.DataSource, DataView).ToTable

        'Check that at least one global item has been entered
        If DT.Rows.Count = 0 Then
            errorMessages.Append("* Please enter at least 1 global item." & vbCrLf)
            isValid = False
        End If
        If isValid Then
            For Each row As DataRow In DT.Rows
                'Name, description and number are required
                If IsDBNull(row("GlobalItemName")) OrElse IsDBNull(row("GlobalItemDescription")) OrElse IsDBNull(row("GlobalItemNumber")) _
                        OrElse row("GlobalItemName").ToString() = String.Empty OrElse row("GlobalItemDescription").ToString() = String.Empty Then
                    errorMessages.Append("* Global Item, Global Description and Global Number fields are required. Please update your entries." & vbCrLf)
                    isValid = False
                End If
                If Not IsDBNull(row("GlobalItemNumber")) Then
                    ' Only numbers strictly greater than the breakpoint are rejected.
                    If CInt(row("GlobalItemNumber")) > Me.Concept.InventoryBreakpoint Then
                        errorMessages.Append(String.Format("* The global item number {0} is greater than the Inventory Breakpoint. Please use a number less than {1}." & vbCrLf, row("GlobalItemNumber"), Me.Concept.InventoryBreakpoint))
                        isValid = False
                    End If
                End If

            Next
        End If
        If isValid Then
            'Loop through the rows asserting that no duplicate global item numbers exist
            For Each row As DataRow In DT.Rows
                ' Numbers are known to be non-null here, because the loop above would have cleared
                ' isValid. More than one match means a duplicate. Only the first one found is
                ' reported.
                matchingRows = DT.Select(String.Format("GlobalItemNumber = {0}", row("GlobalItemNumber")))
                If matchingRows.Length > 1 Then
                    errorMessages.Append(String.Format("* The global item number {0} was entered more than once. Please enter a unique number." & vbCrLf, row("GlobalItemNumber")))
                    isValid = False
                    Exit For
                End If
            Next
        End If

        If isValid Then
            ' Only Add mode compares against the concept's stored global items.
            If WizardMode = WizardUtilities.WizardMode.WizardAdd Then
                Dim globalItems As GlobalItemList(Of GlobalItem) = Concept.GlobalItems
                For Each row As DataRow In DT.Rows
                    ' DirectCast works because the column holds boxed Integers, and nulls were
                    ' ruled out above.
                    If globalItems.Contains(DirectCast(row("GlobalItemNumber"), Integer)) Then
                        errorMessages.Append(String.Format("* The global item number {0} already exists, please specify a unique number." & vbCrLf, row("GlobalItemNumber")))
                        isValid = False
                    End If
                Next
            End If
        End If
        ' A cell error from CellValueChanged blocks the page even when every check above passes,
        ' and the label keeps that cell's message instead of being overwritten.
        If Not m_MayProceedToNextPage Then
            isValid = False
        Else
            lblErrorMessage.Text = errorMessages.ToString
            lblErrorMessage.Visible = errorMessages.Length > 0
        End If
        Return isValid
    End Function

    'Validates a global item number cell
    Private Function ValidateCellNumber(ByVal CellNumber As String, Optional ByVal IsNewRow As Boolean = False) As String
        Dim strError As String = ""
        Dim CheckIfNumeric As Integer
        'Check if cell is numeric
        If Not Integer.TryParse(CellNumber, CheckIfNumeric) Then
            strError = "* Please enter a valid number."
        ElseIf NumberExistsInGridView(CellNumber, IsNewRow) Then
            strError = "* Number already exists in this table.  Please specify a unique number."
        ElseIf NumberExistsInGlobalItemList(CellNumber) Then
            strError = "* Number already exists in Global Item List. Please specify a unique number."
        End If
        Return strError
    End Function

    Private Function NumberExistsInGridView(ByVal CellNumber As String, Optional ByVal IsNewRow As Boolean = False) As Boolean
        ' Determines whether Global Item number has already been entered.

        Dim DVFiltered As DataView = CType(dgvGlobalItems.DataSource, DataView)

        ' All rows of the table are searched, whatever the search filter, plus the new row still
        ' being typed, which the view holds whatever its number. Filtering the bound view for this
        ' would reset the grid, which under Mono loses the cell being committed; a search filter is
        ' still cleared below, once the grid has committed the cell. CellNumber has already passed
        ' Integer.TryParse, so the expression is a plain integer comparison.
        Dim rowsCount = DVFiltered.Table.Select(String.Format("GlobalItemNumber = {0}", CellNumber)).Length + _
            DVFiltered.Cast(Of DataRowView)().Count(Function(v) v.IsNew)
        ' Here the single match is taken to be the edited row itself, since the new value is
        ' already in the cell when CellValueChanged runs.
        If (rowsCount = 1 And IsNewRow) Then
            rowsCount = 0 'Reset rowsCount, it occurs when user deletes values in any textbox cell of new row.
        End If
        If DVFiltered.RowFilter <> String.Empty Then dgvGlobalItems.BeginInvoke(New MethodInvoker(Sub() LineUpRows(True)))
        Return rowsCount > 0
    End Function

    Private Function NumberExistsInGlobalItemList(ByVal CellNumber As Object) As Boolean
        Dim globItem As GlobalItem = _
        (From gi As GlobalItem In Concept.GlobalItems Where gi.Number = CInt(CellNumber) Select gi).FirstOrDefault
        Return Not globItem Is Nothing
    End Function

    Private Sub ApplyFilter(ByVal NewFilter As String)
        'Set the rowfilter for the dataview objects.
        If dgvGlobalItems.DataSource IsNot Nothing Then
            Try
                CType(dgvGlobalItems.DataSource, DataView).RowFilter = NewFilter
            Catch ex As Exception
                'Do nothing, just prevent it from processing incomplete filters
            End Try
        End If
    End Sub

    Private Sub ApplyFilter()
        ' Number comparisons are added only for numeric text, because comparing the Integer
        ' columns to other text makes the filter expression fail.
        If Integer.TryParse(txtSearchWords.Text, Nothing) Then
            If chkShowDuplicates.CheckState = CheckState.Checked Then
                ' Single quotes are doubled to stay inside the filter literal. For example, O'Neil
                ' becomes 'O''Neil'.
                ApplyFilter(String.Format("HasDuplicateNamedItem = True AND (GlobalItemName LIKE '%{0}%' OR GlobalItemDescription LIKE '%{0}%' OR GlobalItemNumber = '{0}' OR GlobalItemAlternateNumber = '{0}' ) ", txtSearchWords.Text.Replace("'", "''")))
            Else
                ApplyFilter(String.Format("(GlobalItemName LIKE '%{0}%' OR GlobalItemDescription LIKE '%{0}%' OR GlobalItemNumber = '{0}' OR GlobalItemAlternateNumber = '{0}' ) ", txtSearchWords.Text.Replace("'", "''")))
            End If
        Else
            If chkShowDuplicates.CheckState = CheckState.Checked Then
                ApplyFilter(String.Format("HasDuplicateNamedItem = True AND (GlobalItemName LIKE '%{0}%' OR GlobalItemDescription LIKE '%{0}%') ", StringUtilities.GetSQLSafeString(txtSearchWords.Text)))
            Else
                ApplyFilter(String.Format("(GlobalItemName LIKE '%{0}%' OR GlobalItemDescription LIKE '%{0}%') ", StringUtilities.GetSQLSafeString(txtSearchWords.Text)))
            End If
        End If
    End Sub

#Region "DataGridView Events"

    Private Sub dgvGlobalItems_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvGlobalItems.CellFormatting

        If Not dgvGlobalItems.CurrentCell Is Nothing Then
            If (e.RowIndex = dgvGlobalItems.CurrentCell.RowIndex And e.ColumnIndex = dgvGlobalItems.CurrentCell.ColumnIndex) Then
                ' The current cell is drawn white on black so it stands out inside the full-row
                ' selection.
                e.CellStyle.SelectionBackColor = Color.White
                e.CellStyle.SelectionForeColor = Color.Black
            Else
                e.CellStyle.SelectionBackColor = dgvGlobalItems.DefaultCellStyle.SelectionBackColor
                e.CellStyle.SelectionForeColor = dgvGlobalItems.DefaultCellStyle.SelectionForeColor

            End If
        End If
    End Sub

    Private Sub dgvGlobalItems_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGlobalItems.CellMouseEnter

        currentMouseOverRow = e.RowIndex

    End Sub

    Private Sub dgvGlobalItems_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGlobalItems.CellMouseLeave

    End Sub

    Private Sub dgvGlobalItems_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGlobalItems.CellValueChanged

        ' This ignores changes raised while the page is binding or loading data.
        If Not IsLoading Then
            If e.RowIndex >= 0 Then
                If CType(dgvGlobalItems.DataSource, DataView).ToTable.Rows.Count > 0 Then
                    Dim CurrentRow As DataGridViewRow = CType(sender, DataGridView).Rows(e.RowIndex)
                    Dim currentCol As DataGridViewColumn = CType(sender, DataGridView).Columns(e.ColumnIndex)

                    Dim ErrorMessage As String = ""
                    If currentCol.HeaderText = "Global Number" Then

                        ' The grid keeps a blank placeholder row last, so Rows.Count - 2 is the
                        ' last real row, the one just committed from the placeholder. With 5 grid
                        ' rows, index 3 is treated like a new row.
                        If CurrentRow.IsNewRow Or e.RowIndex = dgvGlobalItems.Rows.Count - 2 Then
                            ErrorMessage = ValidateCellNumber(CurrentRow.Cells(e.ColumnIndex).Value.ToString, True)

                            If ErrorMessage = "" Then
                                dgvGlobalItems.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.White
                                dgvGlobalItems.Rows(e.RowIndex).Cells("IsDirty").Value = True
                                m_MayProceedToNextPage = True
                                m_CurrentCellDefaultText = ""
                                lblErrorMessage.Text = ""
                                lblErrorMessage.Visible = False
                            Else
                                dgvGlobalItems.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.Red
                                lblErrorMessage.Visible = True
                                lblErrorMessage.Text = ErrorMessage
                                ' This stays False until a later edit of a number cell passes or a
                                ' row is deleted, and ValidateForm fails while it is False. Once a row
                                ' is deleted, ValidateForm's own checks of the rows left decide.
                                m_MayProceedToNextPage = False

                            End If
                        Else
                            ' A number reset to its loaded value skips validation and marks the
                            ' row as not dirty. DBNull reads as an empty string here.
                            If CurrentRow.Cells(e.ColumnIndex).Value.ToString <> CurrentRow.Cells("OriginalGlobalItemNumber").Value.ToString Then
                                ErrorMessage = ValidateCellNumber(CurrentRow.Cells(e.ColumnIndex).Value.ToString)


                                If ErrorMessage = "" Then
                                    dgvGlobalItems.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.White
                                    dgvGlobalItems.Rows(e.RowIndex).Cells("IsDirty").Value = True
                                    m_MayProceedToNextPage = True
                                    m_CurrentCellDefaultText = ""
                                    lblErrorMessage.Text = ""
                                    lblErrorMessage.Visible = False

                                Else
                                    dgvGlobalItems.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.Red
                                    lblErrorMessage.Visible = True
                                    lblErrorMessage.Text = ErrorMessage
                                    m_MayProceedToNextPage = False
                                End If

                            Else
                                dgvGlobalItems.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.White
                                dgvGlobalItems.Rows(e.RowIndex).Cells("IsDirty").Value = False

                                lblErrorMessage.Text = ""
                                m_MayProceedToNextPage = True
                            End If
                        End If

                    ElseIf currentCol.Name = "GlobalItemName" OrElse currentCol.Name = "GlobalItemDescription" OrElse currentCol.Name = "GlobalItemAlternateNumber" Then
                        ' The save page stores a listed global item only where the row is marked.
                        dgvGlobalItems.Rows(e.RowIndex).Cells("IsDirty").Value = True
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub dgvGlobalItems_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvGlobalItems.EditingControlShowing
        Dim tb As TextBox = CType(e.Control, TextBox)
        ' The editing control is reused between cells. Removing the handler first keeps it
        ' attached only once.
        RemoveHandler tb.KeyPress, AddressOf txtEdit_Keypress
        AddHandler tb.KeyPress, AddressOf txtEdit_Keypress

    End Sub
    Private Sub txtEdit_Keypress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If dgvGlobalItems.CurrentCell.ColumnIndex = dgvGlobalItems.Columns("GlobalItemNumber").Index OrElse _
                dgvGlobalItems.CurrentCell.ColumnIndex = dgvGlobalItems.Columns("GlobalItemAlternateNumber").Index Then
            If m_CurrentCellDefaultText = "" Then
                ' This remembers the cell text from before the first accepted keystroke of an
                ' edit.
                m_CurrentCellDefaultText = CType(sender, TextBox).Text
            End If
            ' In the two number columns only digits and backspace (ChrW(8)) are let through. Other
            ' keys are swallowed.
            If (IsNumeric(e.KeyChar.ToString) OrElse e.KeyChar = ChrW(8)) Then
                e.Handled = False
            Else
                m_CurrentCellDefaultText = ""
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub dgvGlobalItems_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvGlobalItems.MouseClick

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ccm As New ContextMenu
            ' The row is the one hit as the button went down (see MouseDown): -1 for headers and for
            ' the area below the rows, so no menu opens there.
            currentMouseOverRow = m_RightDownRow
            If currentMouseOverRow >= 0 Then

                Dim mi As New MenuItem
                mi.Text = "Delete"
                ccm.MenuItems.Add(mi)
                AddHandler mi.Click, AddressOf DeleteItem
                ccm.Show(dgvGlobalItems, New Point(e.X, e.Y))

            End If

        End If


    End Sub

    Private Sub DeleteItem(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Rows.Count - 1 excludes the placeholder new row. The value -1 from a header or
        ' empty-area click is excluded too.
        If currentMouseOverRow >= 0 AndAlso ((currentMouseOverRow < dgvGlobalItems.Rows.Count - 1)) Then
            Dim result As MsgBoxResult
            result = Nothing

            Dim ItemHasRelationships As Boolean = False
            ' Cell 0 is GlobalItemId and cell 1 is the name, read by position. An empty id marks a
            ' row that was never stored, so it is removed without confirmation. A row is removed by
            ' deleting its row of the view, as .NET's grid does for a bound row; Mono's grid would take
            ' off only its own row and keep the item. Mono's grid also opens the current cell for editing
            ' as it is right-clicked; that edit is cancelled first, or its text went into the row moving up.
            dgvGlobalItems.CancelEdit()
            If dgvGlobalItems.Rows(currentMouseOverRow).Cells(0).Value.ToString = "" Then
                m_MayProceedToNextPage = True
                LeaveDeletedRow(CType(dgvGlobalItems.Rows(currentMouseOverRow).DataBoundItem, DataRowView).Row)
                CType(dgvGlobalItems.Rows(currentMouseOverRow).DataBoundItem, DataRowView).Delete()
            Else
                result = MsgBox("Are you sure you want to delete " & dgvGlobalItems.Rows(currentMouseOverRow).Cells(1).Value.ToString & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Delete Item")
                If result = MsgBoxResult.Yes Then
                    Dim thisGlobalItem As New GlobalItem
                    thisGlobalItem = Concept.GlobalItems(New Guid(dgvGlobalItems.Rows(currentMouseOverRow).Cells(0).Value.ToString))
                    For Each thisItem As Item In thisGlobalItem.Items
                        ' A single item linked to any button blocks deletion of the whole global
                        ' item.
                        If thisItem.Buttons.Count > 0 Then
                            'This Item has a relationship to a Button.
                            'Retrieve list of all configured concepts, screens and buttons on which button/screen combinations
                            'is configured for this Global Item's Items and prevent deletion.
                            ItemHasRelationships = True
                        End If
                    Next
                    If ItemHasRelationships Then
                        Dim message As New System.Text.StringBuilder
                        message.AppendLine("This item is linked to the following buttons:")
                        message.AppendLine("")
                        For Each relItem As Item In thisGlobalItem.Items
                            For Each relButton As Cyvofen.MELVAVEL.DataObjects.Button In relItem.Buttons
                                message.AppendLine("Concept:" & relItem.Concept.Name & " Button: " & relButton.Name)
                                For Each sb As ScreenButton In relButton.MasterScreenButtons
                                    message.AppendLine("    Screen: " & relItem.Concept.Screen(sb.ScreenID).Name & ", Button: " & sb.Name.ToString)
                                Next
                                For Each sb As ScreenButton In relButton.TieredScreenButtons
                                    message.AppendLine("    Screen: " & relItem.Concept.Screen(sb.ScreenID).Name & ", Tier: " & relItem.Concept.Screen(sb.ScreenID).ScreenTierGroup.ScreenTiers(sb.ScreenTierID).Name & ", Button: " & sb.Name.ToString)
                                Next
                                message.AppendLine("")
                            Next
                        Next
                        message.AppendLine("You cannot delete this item until you have unlinked all buttons from it's relative concept items.")
                        MsgBox(message.ToString, MsgBoxStyle.Critical, "Delete unavailable")
                        Exit Sub

                    End If
                    'Remove related configuration items then remove the global item
                    For Each relatedItem As Item In thisGlobalItem.Items
                        relatedItem.Delete(True)
                    Next
                    thisGlobalItem.Delete(True)
                    Me.Cursor = Cursors.WaitCursor
                    ' The concept's global item list is reloaded so that later number checks no
                    ' longer see the deleted item.
                    Concept.LoadGlobalItems()
                    Me.Cursor = Cursors.Default
                    m_MayProceedToNextPage = True
                    LeaveDeletedRow(CType(dgvGlobalItems.Rows(currentMouseOverRow).DataBoundItem, DataRowView).Row)
                    CType(dgvGlobalItems.Rows(currentMouseOverRow).DataBoundItem, DataRowView).Delete()
                    MsgBox("Item Deleted", MsgBoxStyle.Information, "Item Deleted")
                End If


            End If
        End If
    End Sub

    Private Sub dgvGlobalItems_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGlobalItems.RowEnter
        ' .NET's grid adds a row to the view as its new row is entered. Mono's grid does so only the
        ' first time: its new row then has no row of the view behind it, so what is typed there is
        ' not taken and Tab and Enter do nothing; it also shows one grid row more for each row the
        ' view ends. Once the grid's own work is done, LineUpRows sets the rows in line.
        ' .NET's currency manager puts each row it moves to in edit, so that what is typed there stays
        ' proposed until the row is left and the number check does not find the row's own new number;
        ' Mono's does so only for the first row as the grid is bound. The view's last row is left out
        ' as the row being added (see CellValueChanged): a search still finds what is typed there, as
        ' it finds .NET's row being added.
        ' .NET's grid ends the edit of the row left as it adds a row for its new row; Mono's grid
        ' cancels it as it starts its own row there, which lost what was typed into the row left.
        Dim view As DataView = CType(dgvGlobalItems.DataSource, DataView)
        If e.RowIndex < view.Count - 1 Then view(e.RowIndex).BeginEdit()
        If e.RowIndex >= view.Count AndAlso Not m_EndingRows Then
            m_NewRowColumn = e.ColumnIndex
            BindingContext(view).EndCurrentEdit()
        End If
        If dgvGlobalItems.Rows.Count <> view.Count + 1 OrElse m_NewRowColumn >= 0 Then
            dgvGlobalItems.BeginInvoke(New MethodInvoker(Sub() LineUpRows(False)))
        End If
    End Sub

    ' Adds a row to the view for a user who went to the grid's new row, clears the search filter
    ' where asked, ends the other rows being added and puts the current cell back on the user's
    ' row, which Mono's grid leaves where the view's position puts it.
    Private Sub LineUpRows(ByVal clearFilter As Boolean)
        Dim view As DataView = CType(dgvGlobalItems.DataSource, DataView)
        Dim current As DataGridViewCell = dgvGlobalItems.CurrentCell
        Dim column As Integer = m_NewRowColumn
        Dim keep As DataRowView = Nothing
        If m_NewRowColumn >= 0 Then
            keep = view.AddNew()
        ElseIf current IsNot Nothing AndAlso current.RowIndex < view.Count Then
            keep = view(current.RowIndex)
            column = current.ColumnIndex
        End If
        m_NewRowColumn = -1
        If keep Is Nothing Then Exit Sub
        EndAddedRows(keep, clearFilter)
        For row As Integer = 0 To view.Count - 1
            If view(row) Is keep Then
                BindingContext(view).Position = row
                dgvGlobalItems.CurrentCell = dgvGlobalItems.Rows(row).Cells(column)
            End If
        Next
    End Sub

    ' Ends the rows being added but the one to keep, drops the rows left blank and takes off the
    ' grid rows past the view's rows and the new row. The row kept is ended first where the view
    ' holds only blank rows besides it, as the view drops a row being added once it has no others.
    Private Sub EndAddedRows(ByVal keep As DataRowView, ByVal clearFilter As Boolean)
        Dim view As DataView = CType(dgvGlobalItems.DataSource, DataView)
        m_EndingRows = True
        If clearFilter Then view.RowFilter = String.Empty
        For Each added As DataRowView In view
            If added.IsNew AndAlso added IsNot keep Then added.EndEdit()
        Next
        Dim blanks() As DataRow = view.Table.Select("", "", DataViewRowState.Added).Where(Function(r) (keep Is Nothing OrElse r IsNot keep.Row) AndAlso r.ItemArray.All(AddressOf IsDBNull)).ToArray()
        If keep IsNot Nothing AndAlso keep.IsNew AndAlso blanks.Length > 0 AndAlso view.Cast(Of DataRowView)().All(Function(v) v Is keep OrElse blanks.Contains(v.Row)) Then keep.EndEdit()
        For Each blank As DataRow In blanks
            LeaveDeletedRow(blank)
            blank.Delete()
        Next
        Do While dgvGlobalItems.Rows.Count > view.Count + 1
            dgvGlobalItems.Rows.RemoveAt(view.Count)
        Loop
        m_EndingRows = False
    End Sub

    ' .NET's grid moves a current cell off the last row it deletes to the row above. Mono's grid moves
    ' it into its new row as into a row the user adds, in the middle of the deletion: it adds a row to
    ' the view there and leaves its current cell on the row taken off, so that Next failed, or, adding
    ' a row already, takes the next click back into its new row. The current cell is moved up before
    ' such a row is deleted.
    Private Sub LeaveDeletedRow(ByVal row As DataRow)
        Dim view As DataView = CType(dgvGlobalItems.DataSource, DataView)
        Dim current As DataGridViewCell = dgvGlobalItems.CurrentCell
        If current IsNot Nothing AndAlso current.RowIndex > 0 AndAlso current.RowIndex = view.Count - 1 AndAlso view(current.RowIndex).Row Is row Then
            dgvGlobalItems.CurrentCell = dgvGlobalItems.Rows(current.RowIndex - 1).Cells(current.ColumnIndex)
        End If
    End Sub

    Private Sub dgvGlobalItems_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvGlobalItems.MouseDown
        ' A click into the new row from higher up passes through the last row first: coming
        ' straight from another row, Mono's grid loses the row it adds and its current cell.
        ' Column 0 is the hidden GlobalItemId. The row under a right button is kept for the context
        ' menu before Mono's grid scrolls a half-visible row into view, which puts the next row there.
        Dim hit As DataGridView.HitTestInfo = dgvGlobalItems.HitTest(e.X, e.Y)
        If e.Button = Windows.Forms.MouseButtons.Right Then m_RightDownRow = hit.RowIndex
        If hit.RowIndex > 0 AndAlso hit.RowIndex = dgvGlobalItems.NewRowIndex AndAlso dgvGlobalItems.CurrentCell IsNot Nothing AndAlso dgvGlobalItems.CurrentCell.RowIndex < hit.RowIndex - 1 Then
            dgvGlobalItems.CurrentCell = dgvGlobalItems.Rows(hit.RowIndex - 1).Cells(Math.Max(hit.ColumnIndex, 1))
        End If
    End Sub

    Private Sub dgvGlobalItems_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles dgvGlobalItems.UserDeletingRow
        ' Rows that already have an id can only be removed through the context menu, which runs
        ' the button-link check. New rows have a DBNull id and may be deleted.
        If Not IsDBNull(e.Row.Cells("GlobalItemId").Value) Then
            e.Cancel = True
        Else
            m_MayProceedToNextPage = True
        End If

    End Sub

    Private Sub dgvGlobalItems_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvGlobalItems.Disposed
        ' .NET's grid lets go of the view it is bound to as it is disposed. Mono's grid goes on
        ' listening to the concept's cached view with its rows cleared, fails on the next row deleted
        ' from it, and the grid of the next visit, listening after it, never hears of that row.
        dgvGlobalItems.DataSource = Nothing
    End Sub

#End Region 'DataGridView Events

    'Event for the import CSV files link.
    Private Sub lnkImportCSV_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkImportCSV.LinkClicked
        'Display file selection dialog
        If openFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ProcessCsvFile(openFileDialog.FileName)
        End If

    End Sub

    Private Sub txtSearchWords_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchWords.TextChanged
        ApplyFilter()
    End Sub

    Private Sub chkShowDuplicates_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowDuplicates.CheckStateChanged
        ApplyFilter()
    End Sub

#End Region 'Private Methods

End Class
