' This page edits, in a grid, the tax rates of a tax rate tier that is kept in the wizard session.
' Each time the page is entered it rebuilds a dictionary of which rate numbers are in use, refills
' the grid from the tier's rate list and caps the number of rows at TaxRateTier.TaxRateCount. Grid
' row i stays tied to TaxRates(i): edits write back by row index, added rows append a TaxRate and
' get a free rate number, and deleted rows free their number and remove the list item at the same
' index. The tier and the number dictionary are both session entries, so LoadData must run before
' the add and delete handlers read the dictionary. ValidateForm requires at least one rate, no
' blank cells and at most three decimals per rate, and the next page is always
' TaxRateTierSaveExit.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data.Controls

Public Class TaxRateTierEnterTaxRate

    'Used to remove a datagridview row
    Private Delegate Sub dRemoveDataGridViewRow(ByVal index As Integer, ByVal dgv As DataGridView)
    Private m_RemoveDataGridViewRow As dRemoveDataGridViewRow = AddressOf RemoveDataGridViewRow

    ''' <summary>
    ''' Ends any edit first so that a pending cell edit is committed before the row it belongs to is
    ''' removed, then repaints the grid.
    ''' </summary>
    Private Sub RemoveDataGridViewRow(ByVal index As Integer, ByVal dgv As DataGridView)
        dgv.EndEdit()
        dgv.Rows.RemoveAt(index)
        dgv.Refresh()
    End Sub

#Region "Data Elements"

    ''' <summary>
    ''' Read from the wizard session on every access, so every handler works on the same
    ''' "TaxRateTierRef" entry.
    ''' </summary>
    Private ReadOnly Property TaxRateTier() As TaxRateTier
        Get
            Return Frame.GetSession(Of TaxRateTier)("TaxRateTierRef")
        End Get
    End Property

    ''' <summary>
    ''' Maps each rate number to whether a rate in the tier uses it. A False entry is a gap that the
    ''' add handler gives out before it creates a new number.
    ''' </summary>
    Private Property TaxRateNumbers() As Dictionary(Of Integer, Boolean)
        Get
            Return Frame.GetSession(Of Dictionary(Of Integer, Boolean))("TaxRateNumbers")
        End Get
        Set(ByVal value As Dictionary(Of Integer, Boolean))
            Frame.WizardSession("TaxRateNumbers") = value
        End Set
    End Property

#End Region

#Region "Page Load"
    'Page loaded
    Private Sub TaxRateTierEnterTaxRate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
        MustValidateForm = True
        ' Sets the next page as soon as the page loads, before the user enters it.
        SetNextPage()
    End Sub

    'Page enter
    Private Sub TaxRateTierEnterTaxRate_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
        lblErrorMessage.Visible = False
        LoadData()
        ' Cleared before the refill so that entering the page again does not duplicate rows. Rows
        ' are added in list order, so each grid row index matches its TaxRates index, which every
        ' handler below relies on.
        dgvTaxRate.Rows.Clear()
        For Each tax As TaxRate In TaxRateTier.TaxRates
            dgvTaxRate.Rows.Add(tax.TaxRateNumber, tax.Name, tax.TaxRateValue, tax.Description)
        Next
        ' Hides the new-row placeholder when the loaded rates already exceed the tier's rate cap.
        If (dgvTaxRate.Rows.Count > DataObjects.TaxRateTier.TaxRateCount) Then
            dgvTaxRate.AllowUserToAddRows = False
        End If
        ' N3 shows three decimals, which matches the three-decimal limit checked in ValidateForm.
        dgvTaxRate.Columns("clmnTaxRateValue").DefaultCellStyle.Format = "N3"
        SetNextPage()
    End Sub

    Private Sub dgvTaxRate_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTaxRate.CellEndEdit

        ' Both the frame and the tier are checked because the grid can raise this event when no
        ' session is available.
        If Frame IsNot Nothing Then
            If TaxRateTier IsNot Nothing Then
                If dgvTaxRate.Rows(e.RowIndex).Cells("clmnTaxRateName").Value IsNot Nothing Then
                    TaxRateTier.TaxRates(e.RowIndex).Name = dgvTaxRate.Rows(e.RowIndex).Cells("clmnTaxRateName").Value.ToString()
                End If
                If dgvTaxRate.Rows(e.RowIndex).Cells("clmnTaxRateDescription").Value IsNot Nothing Then
                    TaxRateTier.TaxRates(e.RowIndex).Description = dgvTaxRate.Rows(e.RowIndex).Cells("clmnTaxRateDescription").Value.ToString()
                End If

                If dgvTaxRate.Rows(e.RowIndex).Cells("clmnTaxRateValue").Value IsNot Nothing _
                    Then
                    ' A value that is not numeric is cleared instead of stored. Clearing it raises
                    ' CellValueChanged, whose CDec fails on the empty value, so the list keeps its
                    ' previous rate.
                    If IsNumeric(dgvTaxRate.Rows(e.RowIndex).Cells("clmnTaxRateValue").Value) Then
                        TaxRateTier.TaxRates(e.RowIndex).TaxRateValue = CDec(dgvTaxRate.Rows(e.RowIndex).Cells("clmnTaxRateValue").Value.ToString())
                    Else
                        dgvTaxRate.Rows(e.RowIndex).Cells("clmnTaxRateValue").Value = Nothing
                    End If

                End If
            End If
        End If
    End Sub
    Private Sub dgvTaxRate_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTaxRate.CellValueChanged
        If Frame IsNot Nothing Then
            Dim numrows As Integer = 0

            ' Only rate rows are counted; the new-row placeholder is left out.
            numrows = dgvTaxRate.Rows.Count - CInt(IIf(dgvTaxRate.AllowUserToAddRows, 1, 0))

            ' With a cap of N, the placeholder disappears once N rate rows exist and returns while
            ' there are fewer.
            dgvTaxRate.AllowUserToAddRows = (numrows < DataObjects.TaxRateTier.TaxRateCount)

            ' Any exception is swallowed, such as ToString on an empty cell or CDec on text that
            ' is not numeric, so a bad cell leaves the list item unchanged.
            Try
                ' Column indices match the grid layout. Column 0 holds the rate number, which only
                ' the add handler writes.
                Select Case e.ColumnIndex
                        'name
                    Case 1
                        TaxRateTier.TaxRates(e.RowIndex).Name = dgvTaxRate.Rows(e.RowIndex).Cells("clmnTaxRateName").Value.ToString()

                        'value
                    Case 2
                        TaxRateTier.TaxRates(e.RowIndex).TaxRateValue = CDec(dgvTaxRate.Rows(e.RowIndex).Cells("clmnTaxRateValue").Value.ToString())
                        'desc
                    Case 3
                        TaxRateTier.TaxRates(e.RowIndex).Description = dgvTaxRate.Rows(e.RowIndex).Cells("clmnTaxRateDescription").Value.ToString()
                End Select
            Catch

            End Try
        End If
    End Sub

    Private Sub dgvTaxRate_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvTaxRate.UserAddedRow
        ' Mono also raises this when the current cell enters the new row (e.Row), before anything
        ' is typed; a row was added only when the row above e.Row has no rate yet.
        If TaxRateTier IsNot Nothing AndAlso TaxRateTier.TaxRates.Count < e.Row.Index Then
            'First tax rate level
            Dim tLvl As Integer = 1

            ' The new TaxRate is appended at the end, so it pairs with row e.Row.Index - 1, the
            ' row just started above the new placeholder.
            TaxRateTier.TaxRates.Add(New TaxRate())
            ' An empty dictionary means the tier had no rates when the page was entered, so the
            ' first added rate gets number 1.
            If TaxRateNumbers.Count > 0 Then
                ' Reuses the lowest freed number. For example, {1:True, 2:False, 3:True} gives the
                ' new rate number 2 and marks 2 as used.
                If TaxRateNumbers.ContainsValue(False) Then
                    'There is an open key in the dictionary
                    For tLvl = 1 To TaxRateNumbers.Count
                        If TaxRateNumbers(tLvl) = False Then
                            'found an open key
                            TaxRateTier.TaxRates(e.Row.Index - 1).TaxRateNumber = tLvl
                            'setting that number to true in the dictionary
                            TaxRateNumbers(tLvl) = True
                            dgvTaxRate.Rows(e.Row.Index - 1).Cells("clmnTaxRateNumber").Value = tLvl
                            Exit Sub
                        End If
                    Next

                Else
                    'All values in the dictionary are used so setting the taxratelevel to the next available numerical value
                    'that is not used in the Taxrate List
                    tLvl = dgvTaxRate.Rows(dgvTaxRate.Rows.Count - 3).Cells("clmnTaxRateNumber").Value + 1
                    ' tLvl was taken from the number in row Rows.Count - 3, the last rate before
                    ' the added row, plus one. For example, a previous number of 3 gives 4. If
                    ' that number is already a key, Count + 1 is used instead: with keys 1 to 3
                    ' all in use, that is 4.
                    If TaxRateNumbers.ContainsKey(tLvl) Then
                        'If that number is already in the dictionary, use the count plus one
                        tLvl = TaxRateNumbers.Count + 1
                    End If
                    TaxRateTier.TaxRates(e.Row.Index - 1).TaxRateNumber = tLvl
                    'add a new key and set it to true in the dictionary
                    TaxRateNumbers.Add(tLvl, True)
                    dgvTaxRate.Rows(e.Row.Index - 1).Cells("clmnTaxRateNumber").Value = tLvl

                End If
            Else
                'Taxratenumbers dictionary is 0
                TaxRateTier.TaxRates(e.Row.Index - 1).TaxRateNumber = tLvl
                'add a new key and set it to true in the dictionary
                TaxRateNumbers.Add(tLvl, True)
                dgvTaxRate.Rows(e.Row.Index - 1).Cells("clmnTaxRateNumber").Value = tLvl
            End If
        End If
    End Sub

    Private Sub dgvTaxRate_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles dgvTaxRate.UserDeletingRow
        If TaxRateTier IsNot Nothing Then
            'Set the taxratelevel value to false in the taxratenumber
            If TaxRateNumbers IsNot Nothing Then
                ' Marks the row's number as free so that the next added row can take it.
                TaxRateNumbers(TaxRateTier.TaxRates(e.Row.Index).TaxRateNumber) = False
            End If

            ' Removes the item at the same index, which keeps the row-to-list pairing. A row with
            ' no list item behind it is skipped.
            If e.Row.Index < TaxRateTier.TaxRates.Count Then
                TaxRateTier.TaxRates.RemoveAt(e.Row.Index)

            End If
        End If
    End Sub
    Private Sub dgvTaxRate_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvTaxRate.UserDeletedRow
        ' Recalculates the row cap after a delete so the placeholder can come back.
        dgvTaxRate.AllowUserToAddRows = (dgvTaxRate.Rows.Count - 2) < DataObjects.TaxRateTier.TaxRateCount
    End Sub

#End Region

#Region "Event Handlers"

    Private Sub linkHowAreTaxesUsed_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Frame.HelpDialog.Show()
    End Sub

    Public Function NumberOfDecimalPlaces(ByVal number As Double) As Integer
        ' The invariant culture makes "." the decimal separator whatever the user's locale is. For
        ' example, 8.125 becomes "8.125" and gives 3.
        Dim s As String = number.ToString(System.Globalization.CultureInfo.InvariantCulture)
        Dim dp As Integer = s.IndexOf(".")
        If dp = -1 Then
            Return 0 'integer
        Else
            Return s.Substring(dp + 1).Length 'N numbers to the right of the decimal point
        End If

    End Function

#End Region

#Region "Private Procedures"

    Private Sub SetNextPage()
        ' The next page is the same in both add and modify mode.
        NextPage = GetType(TaxRateTierSaveExit)

    End Sub

    Private Sub LoadData()

        'This routine loads values into the classes level variables
        Dim TaxRateNumbers As New Dictionary(Of Integer, Boolean)

        If TaxRateTier.TaxRates.Count > 0 Then
            ' Keys run from 1 to the highest rate number, all free at first; e.g. rates 1 and 3
            ' give {1:True, 2:False, 3:True}. With no rates the dictionary stays empty.
            For TaxRateLevel As Integer = 1 To TaxRateTier.TaxRates.Max(Function(tax) tax.TaxRateNumber)
                TaxRateNumbers.Add(TaxRateLevel, False)
            Next
            For Each tax As TaxRate In TaxRateTier.TaxRates
                If TaxRateNumbers.ContainsKey(tax.TaxRateNumber) Then
                    TaxRateNumbers(tax.TaxRateNumber) = True
                End If
            Next
        End If

        ' The dictionary built here replaces any earlier one in the session, so number usage is
        ' always recalculated from the rates the tier actually holds.
        Me.TaxRateNumbers = TaxRateNumbers
    End Sub

    Private Sub SetPropertiesFromResources()

        Title = "Set up tax Rates"

        ' The header wording depends on whether the wizard is modifying an existing tier or adding
        ' a new one.
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, TaxRateTier.Name)
        Else
            HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, TaxRateTier.Name)
        End If

        lblDescription.Text = "Create up to 4 tax rates. POSitouch allows you to use as many as 4 different tax rates " & _
                              "for a guest check."

    End Sub

#End Region

#Region "Data Validation"
    ''' <summary>
    ''' Validates all input on the current wizard page
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim valid As Boolean = True
        Dim strMsg As New System.Text.StringBuilder()
        lblErrorMessage.Text = String.Empty

        'Validate Tax Rates 
        If TaxRateTier.TaxRates.Count < 1 Then
            strMsg.AppendLine("* At least one tax Rate must be entered.")
            valid = False

        Else
            ' Only rows with a rate number in column 0 are checked, which skips the empty new-row
            ' placeholder.
            For Each row As DataGridViewRow In Me.dgvTaxRate.Rows
                If (row.Cells(0).Value IsNot Nothing) Then
                    For Each cell As DataGridViewCell In row.Cells
                        ' CStr of an empty cell yields "", so an empty cell counts as blank. The
                        ' message is added once for each blank cell, so it can repeat.
                        If CStr(cell.Value) = "" Then
                            strMsg.AppendLine("* Cells cannot be blank.")
                            valid = False
                        End If
                        If cell.ColumnIndex = 2 Then
                            ' Column 2 is the rate value. For example, 8.1255 has four decimal
                            ' places and is rejected.
                            If NumberOfDecimalPlaces(cell.Value) > 3 Then
                                strMsg.AppendLine("* Rate has a limit of 3 decimal places.")
                                valid = False
                            End If
                        End If

                    Next
                End If

            Next

        End If

        lblErrorMessage.Text = strMsg.ToString()
        ' The error label is shown only when at least one message was collected.
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return valid

    End Function
    Private Function DuplicateTaxRateTierLevelExists(ByRef sbErrorMsg As System.Text.StringBuilder) As Boolean

        'Validate tax rate names
        Dim taxLvls As New Hashtable
        Dim bItemsDupe As Boolean = False
        For Each tax As TaxRate In TaxRateTier.TaxRates
            ' Names are compared in lower case, so "State" and "state" clash. The loop stops at
            ' the first duplicate, so only one message is added.
            If taxLvls.ContainsKey(tax.Name.ToLower()) Then
                sbErrorMsg.AppendLine(String.Format("* The '{0}' tax rate name already exists. Please rename one of the duplicates.", tax.Name))
                bItemsDupe = True
                Return bItemsDupe
            Else
                taxLvls.Add(tax.Name.ToLower(), tax.Name)
            End If
        Next

        Return bItemsDupe

    End Function

#End Region

End Class
