Imports TorreTo.Data
Imports TorreTo.Shell
Imports Cyvofen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.Deployment

''' <summary>
''' Wizard page that shows one grid row per item and one column per price level. Only level 1 is
''' edited here, and the edits are written back into the session's PriceTier.
''' </summary>
Public Class PriceTierEnterItemPrices

#Region " Event Handlers "


    Private Sub PriceTierEnterItemPrices_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill

        ' This approach ensures that the wizard page loads quicker so that users do not know that loading is going on in the background.
        ' This approach also allows us to disable some of the other wizard pages
        If Not bwLoadData.IsBusy Then
            ' RunWorkerAsync throws while the worker is still running, so a second Load during a
            ' load is skipped.
            bwLoadData.RunWorkerAsync()
        End If
    End Sub

    Private Sub PriceTierEnterItemPrices_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' Needs PriceTierRef in the session, because the header text reads PriceTier.Name.
        SetPropertiesFromResource()
        lblNote.Visible = False

        ' Rebuilt on every entry, before LoadData and FormatGrid read the names for the column
        ' headers.
        PriceLevelNames = GetPriceLevelNames()

        ' Enhance performance by displaying the spinning icon with wait cursor
        Me.Cursor = Cursors.WaitCursor

        ' Retrieving values from database and dynamic setting of cell styles
        LoadData()

        ' Restore the setting of the cursor
        Me.Cursor = Cursors.Default

        ' Determine the next wizard page (i.e., whether the subscription page will be displayed or not)
        SetNextPage()
    End Sub

    Private Sub PriceTierEnterItemPrices_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        Try
            ' This only asks the worker to stop and clears the wait cursor. Loading may still
            ' finish afterwards.
            CancelAsync()

            If Not m_AdvancedSearchForm Is Nothing Then
                m_AdvancedSearchForm.Dispose()
                m_AdvancedSearchForm = Nothing
            End If
            ' The worker is disposed on leave, so Load cannot start it again on a later visit to
            ' this page.
            bwLoadData.Dispose()
        Catch
        End Try
    End Sub
   
    ''' <summary>
    ''' Style and read-only state are set per cell as each cell is formatted, not once per column.
    ''' </summary>
    Private Sub dgvPriceTierLevel_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvPriceTierLevel.CellFormatting
        Dim oRow As DataGridViewRow = dgvPriceTierLevel.Rows(e.RowIndex)
        Dim nPriceType As Integer = CType(oRow.Cells("ItemPriceType").Value, Integer)

        ' Formats only the cells against rows where the Item Price Type is neither 0 nor 2.
        ' Differentiates the standard columns for price level number 1 with other editable columns represented by different color.
        ' Only price level number 1 column is editable and the other price level number columns are display-only
        If Not (nPriceType = 0) And Not (nPriceType = 2) Then

            Dim oCell As DataGridViewCell = oRow.Cells(e.ColumnIndex)
            If oCell.OwningColumn.Name.IndexOf("PriceLevelNumber") > -1 Then

                Dim oStyle As New DataGridViewCellStyle
                oStyle.Format = "C2" ' currency format

                ' Sets the cell style and set the cell as read-only if not from the Price Level Number 1 column
                If oCell.OwningColumn.Name = "PriceLevelNumber1" Then
                    oStyle.BackColor = Color.White
                Else
                    oStyle.BackColor = Color.Gainsboro
                    ' Every level column except the first becomes read-only once it is formatted.
                    oCell.ReadOnly = True
                End If

                oCell.Style = oStyle

            End If
        End If
    End Sub
   
    Private Sub dgvPriceTierLevel_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvPriceTierLevel.CellValidating

        If e.FormattedValue.ToString() <> String.Empty Then
            ' Removes the "$" and parentheses that the C2 format adds, so "$12.50" becomes "12.50"
            ' before parsing.
            Dim objPrice As Object = e.FormattedValue.ToString().Replace("$", String.Empty).Replace("(", String.Empty).Replace(")", String.Empty)
            Dim decPrice As Decimal = 0

            ' Though the column can only contain Price Level Number so ensures that it only accepts a numeric value
            If e.ColumnIndex > 8 Then
                If Not Decimal.TryParse(objPrice, decPrice) Then
                    e.Cancel = True
                    ' TryParse leaves decPrice at 0 on failure, so the first selected cell is set
                    ' to 0 and the edit stays open.
                    dgvPriceTierLevel.SelectedCells(0).Value = decPrice
                End If
            End If
        End If

    End Sub

    Private Sub dgvPriceTierLevel_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPriceTierLevel.CellValueChanged
        Try
            If Not Me.PriceTier Is Nothing Then

                ' Only the itemized pricing can be modified
                If e.RowIndex > -1 Then

                    Dim oItemPrices As ItemPrices = Nothing
                    Dim itemId As Guid = dgvPriceTierLevel.Rows(e.RowIndex).Cells(dgvPriceTierLevel.Columns("ItemId").Index).Value

                    ' A tier with no stored price for the item, such as a new tier, gets its entry first,
                    ' as PriceTier.CreateDefaultsForItems adds one, so the edit is kept.
                    If Not Me.PriceTier.ItemDictionary.ContainsKey(itemId) Then
                        Me.PriceTier.ItemDictionary(itemId) = New ItemPrices(Me.PriceTier.ID, itemId)
                        Me.PriceTier.Items.Add(Me.PriceTier.ItemDictionary(itemId))
                    End If

                    ' Use the ItemDictionary instead of Items
                    If Me.PriceTier.ItemDictionary.TryGetValue(itemId, oItemPrices) Then

                        ' Check to see if the price level exists.  If so, update the price.  Otherwise, create the price.
                        If oItemPrices.Prices.Keys.Contains(e.ColumnIndex - 8) Then
                            oItemPrices.Prices(e.ColumnIndex - 8).Price = CType((dgvPriceTierLevel.Rows(e.RowIndex).Cells(e.ColumnIndex).Value), Decimal)
                            oItemPrices.IsDirty = True
                        Else
                            ' Both the number and the key of the new price are the edited level,
                            ' e.g. an edit in the level 3 column gets key 3.
                            Dim newPrice As New Price(e.ColumnIndex - 8, CType((dgvPriceTierLevel.Rows(e.RowIndex).Cells(e.ColumnIndex).Value), Decimal))
                            oItemPrices.Prices.Add(e.ColumnIndex - 8, newPrice)
                            oItemPrices.IsDirty = True
                        End If
                    End If
                End If

            End If

        Catch
            ' Ignore any errors

        End Try

    End Sub

    Private Sub txtSearchWords_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchWords.TextChanged
        ApplyFilter()
    End Sub

    Private Sub lnkAdvancedSearch_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdvancedSearch.LinkClicked
        ' A new search form is built only when none exists or the current one is hidden. Otherwise
        ' the visible one is kept.
        If Me.m_AdvancedSearchForm Is Nothing OrElse Not m_AdvancedSearchForm.Visible Then
            m_AdvancedSearchForm = New ItemAdvancedSearchForm(Me.Concept, txtSearchWords.Text)
            m_AdvancedSearchForm.cmbProject.Enabled = False
            m_AdvancedSearchForm.Location = Me.ParentForm.Location
            m_AdvancedSearchForm.Show(ParentForm)
            AddHandler m_AdvancedSearchForm.FilterChanged, AddressOf ApplyFilter
        End If
    End Sub

    Private Sub bwLoadData_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwLoadData.DoWork
        dLoadConceptData.Invoke()
    End Sub

#End Region

#Region "Private Delegates"

    Private Delegate Sub LoadConceptData()

#End Region

#Region " Private Properties "

    ''' <summary>
    ''' This private property retrieves the parent wizard page's data from the session
    ''' </summary>
    ''' <value></value>
    ''' <returns>This private property returns a Concept object or nothing if the wizard page's data does not exist in the session</returns>
    ''' <remarks></remarks>
    Private ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
    End Property

    ''' <summary>
    ''' This private property retrieves the parent wizard page's data from the session
    ''' </summary>
    ''' <value></value>
    ''' <returns>This private property returns a PriceTier object or nothing if the wizard page's data does not exist in the session</returns>
    ''' <remarks></remarks>
    Private ReadOnly Property PriceTier() As Cyvofen.MELVAVEL.DataObjects.PriceTier
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.PriceTier)("PriceTierRef")
        End Get
    End Property

    ''' <summary>
    ''' This private property gets the wizard's mode from the session
    ''' </summary>
    ''' <value></value>
    ''' <returns>The WizardUtilities.WizardMode value stored in the session</returns>
    ''' <remarks></remarks>
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

#End Region

#Region " Public Properties "

    ''' <summary>
    ''' This property sets/gets the count of the source data for the price level grid
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>
    '''     This property is used to store the count of the source data for the price level grid
    ''' </remarks>
    Public Property OriginalItemCount() As Integer
        Get
            Return m_intOriginalItemCount
        End Get
        Set(ByVal Value As Integer)
            m_intOriginalItemCount = Value
        End Set
    End Property
    Private m_AdvancedSearchForm As ItemAdvancedSearchForm = Nothing
    Private m_intOriginalItemCount As Integer = 0

    ''' <summary>
    ''' This property sets/gets the price level names
    ''' </summary>
    ''' <value></value>
    ''' <returns>A hashtable containing the price level names</returns>
    ''' <remarks></remarks>
    Public Property PriceLevelNames() As Hashtable
        Get
            Return m_htPriceLevelNames
        End Get
        Set(ByVal Value As Hashtable)
            m_htPriceLevelNames = Value
        End Set
    End Property
    Private m_htPriceLevelNames As Hashtable
    Private dLoadConceptData As LoadConceptData = New LoadConceptData(AddressOf LoadAssociatedData)


    ''' <summary>
    ''' This property sets/gets this specific wizard page's data to/from the session
    ''' </summary>
    Public Property ItemsPrices() As DataSet
        Get
            Return Me.Frame.GetSession(Of DataSet)("ItemsPrices")
        End Get
        Set(ByVal Value As DataSet)
            Me.Frame.WizardSession("ItemsPrices") = Value
        End Set
    End Property
    Private ReadOnly Property PriceTierGroup() As Cyvofen.MELVAVEL.DataObjects.PriceTierGroup
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.PriceTierGroup)("PriceTierGroupRef")
        End Get
    End Property

    ''' <summary>
    ''' This property sets/gets this specific wizard page's data to/from the session
    ''' </summary>
    ''' <value></value>
    ''' <returns>A boolean value indicating true so that the next page will be displayed</returns>
    ''' <remarks>
    '''     This property is used to store a boolean value that indicates true 
    '''		so that the Site Subscription Wizard page will be displayed (during the wizard-based Add Price Tier workflow)
    ''' </remarks>
    Public Property ViewSubscriptionPage() As Boolean
        Get
            ' A missing session value converts to False.
            Return CType(Me.Frame.WizardSession("ViewSubscriptionPage"), Boolean)
        End Get
        Set(ByVal Value As Boolean)
            Me.Frame.WizardSession("ViewSubscriptionPage") = Value
        End Set
    End Property

#End Region

#Region " Private Methods "

    Private Sub SetNextPage()
        'If the wizard is in the Add process, set the next page to display to the Subscription page
        If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardAdd Then
            ViewSubscriptionPage = True
            NextPage = GetType(PriceTierSelectSiteSubscription)
        Else 'If the wizard is in the Modify process
            'If the Subscription Page was displayed
            If (Me.Frame.GetSession(Of Boolean)("ViewSubscriptionPage")) Then
                'Only display the subscription page if the concept has sites
                If Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").Sites.Count > 0 Then
                    ViewSubscriptionPage = True
                    NextPage = GetType(PriceTierSelectSiteSubscription)
                Else
                    NextPage = GetType(PriceTierSaveExit)
                End If
            Else 'The Subscription Page is not displayed
                NextPage = GetType(PriceTierSaveExit)
            End If
        End If
    End Sub

    Private Sub SetPropertiesFromResource()
        Me.Title = "Set up item prices"

        If Me.WizardMode = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, Me.PriceTier.Name)
        Else
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, Me.PriceTier.Name)
        End If        
    End Sub

    Private Sub LoadData()
        ' Debugging version only
        Dim bDEBUG As Boolean = True

        ' The dataset must hold the tables ItemsPrices and ItemsWithEmptyPrices.
        Dim oDataSet As System.Data.DataSet = Me.Concept.GetItemsWithTieredPricingDataSet(Me.PriceTier.ID, Me.PriceTierGroup.ID)

        ItemsPrices = oDataSet

        ' Sorted on ItemId, then PriceLevelNumber, so that FindRows below can search by an
        ' {ItemId, level} key.
        Dim oDataView As New DataView(oDataSet.Tables("ItemsPrices"), "", "ItemId, PriceLevelNumber", DataViewRowState.CurrentRows)

        Me.OriginalItemCount = oDataSet.Tables("ItemsWithEmptyPrices").Rows.Count
        ' The grid binds to this view. ApplyFilter later sets its RowFilter.
        Me.dgvPriceTierLevel.DataSource = New DataView(oDataSet.Tables("ItemsWithEmptyPrices"), "", "ItemOverrideNumber", DataViewRowState.CurrentRows)

        ' The flag is set to True above, so this fill always runs.
        If bDEBUG Then
            For Each oNewRow As DataRow In oDataSet.Tables("ItemsWithEmptyPrices").Rows
                ' Each level up to the concept's count needs a matching PriceLevelNumberN column.
                For i As Integer = 1 To Concept.PriceLevels.Count
                    Dim oRows As DataRowView() = oDataView.FindRows(New Object() {oNewRow("ItemId").ToString(), i})

                    If oRows.Length > 0 Then
                        ' Only the first matching price row for each item and level is copied.
                        oNewRow(String.Format("PriceLevelNumber{0}", i)) = oRows(0)("ItemPrice")
                    End If
                Next i
            Next oNewRow
        End If

        ' With no items, the note is shown in place of the result count.
        If Me.OriginalItemCount = 0 Then
            Me.lblNote.Visible = True
            Me.lblResults.Visible = False
        Else
            ' E.g. "Search Results: 40 out of 40 item(s) displayed" right after loading.
            Me.lblResults.Text = String.Format("Search Results: {0} out of {1} item(s) displayed", Me.dgvPriceTierLevel.Rows.Count, Me.OriginalItemCount)
        End If

        Me.FormatGrid()
    End Sub

    Private Sub FormatGrid()
        Dim oStyle As New DataGridViewCellStyle
        oStyle.Format = "C2" ' currency format

        With Me.dgvPriceTierLevel
            'Format the name column
            .Columns("ItemName").HeaderText = "Name"
            .Columns("ItemName").ReadOnly = True
            .Columns("ItemName").DefaultCellStyle.BackColor = Color.Gainsboro

            'Format the description column
            .Columns("ItemDescription").HeaderText = "Description"
            .Columns("ItemDescription").ReadOnly = True
            .Columns("ItemDescription").DefaultCellStyle.BackColor = Color.Gainsboro

            'Format the number column
            .Columns("ItemOverrideNumber").HeaderText = "Number"
            .Columns("ItemOverrideNumber").ReadOnly = True
            .Columns("ItemOverrideNumber").DefaultCellStyle.BackColor = Color.Gainsboro

            ' Format Major 
            .Columns("MajorCategoryName").HeaderText = "Major"
            .Columns("MajorCategoryName").ReadOnly = True
            .Columns("MajorCategoryName").DefaultCellStyle.BackColor = Color.Gainsboro

            ' Format Minor 
            .Columns("MinorCategoryName").HeaderText = "Minor"
            .Columns("MinorCategoryName").ReadOnly = True
            .Columns("MinorCategoryName").DefaultCellStyle.BackColor = Color.Gainsboro

            ' Hidden columns
            .Columns("ItemId").Visible = False
            .Columns("ItemPriceType").Visible = False
            .Columns("MajorCategoryId").Visible = False
            .Columns("MinorCategoryId").Visible = False

            ' Assumes the grid has exactly the columns PriceLevelNumber1 to PriceLevelNumber10.
            For i As Integer = 1 To DataObjects.PriceTier.PriceLevelCount
                ' E.g. with 3 levels, columns 4 to 10 are hidden.
                If i > Concept.PriceLevels.Count Then
                    .Columns(String.Format("PriceLevelNumber{0}", i)).Visible = False
                Else
                    ' Levels without a name get the header "Price Level N".
                    If PriceLevelNames.Contains(i) Then
                        .Columns(String.Format("PriceLevelNumber{0}", i)).HeaderText = PriceLevelNames.Item(i)
                    Else
                        .Columns(String.Format("PriceLevelNumber{0}", i)).HeaderText = String.Format("Price Level {0}", i)
                    End If
                    ' All visible level columns share this one style instance.
                    .Columns(String.Format("PriceLevelNumber{0}", i)).DefaultCellStyle = oStyle
                End If
            Next
        End With
    End Sub

    Private Sub ApplyFilter()
        ' Numeric text also matches an exact item number, e.g. "12" finds number 12 as well as
        ' names containing 12.
        If Integer.TryParse(txtSearchWords.Text, Nothing) Then
            ApplyFilter(String.Format("(ItemName LIKE '%{0}%' OR ItemDescription LIKE '%{0}%' OR ItemOverrideNumber = '{0}') ", StringUtilities.GetSQLSafeString(txtSearchWords.Text)))
        Else
            ApplyFilter(String.Format("(ItemName LIKE '%{0}%' OR ItemDescription LIKE '%{0}%') ", StringUtilities.GetSQLSafeString(txtSearchWords.Text)))
        End If
    End Sub

    Private Sub ApplyFilter(ByVal NewFilter As String)
        If Not Me.dgvPriceTierLevel.DataSource Is Nothing Then
            Try
                ' If the view rejects the expression, the previous filter and result count stay in
                ' place.
                CType(Me.dgvPriceTierLevel.DataSource, DataView).RowFilter = NewFilter
                Me.lblResults.Text = String.Format("Search Results: {0} out of {1} item(s) displayed", Me.dgvPriceTierLevel.Rows.Count, Me.OriginalItemCount)
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Function GetPriceLevelNames()
        Dim oHashtable As New Hashtable()

        For Each oPriceLevel As Cyvofen.MELVAVEL.DataObjects.PriceLevel In Concept.PriceLevels
            ' Hashtable.Add throws on a duplicate PriceNumber.
            oHashtable.Add(oPriceLevel.PriceNumber, oPriceLevel.Name)
        Next

        Return oHashtable
    End Function

    Private Sub LoadAssociatedData()
        ' Runs on the worker thread through bwLoadData.
        SetWaitCursor(True)

        Me.Concept.LoadItems(False)

        SetWaitCursor(False)
    End Sub

    Private Sub SetWaitCursor(ByVal value As Boolean)
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of Boolean)(AddressOf SetWaitCursor), value)
        Else
            Me.ParentForm.UseWaitCursor = value
        End If
    End Sub

    Private Sub CancelAsync()
        If bwLoadData.IsBusy Then
            bwLoadData.CancelAsync()
        End If

        ' The cursor is reset even if the worker is still running.
        Me.ParentForm.UseWaitCursor = False
    End Sub

#End Region

End Class
