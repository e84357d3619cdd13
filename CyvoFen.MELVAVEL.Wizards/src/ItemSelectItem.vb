' A wizard page for finding an item in the concept's item list and handing the chosen item to the
' next step of the wizard. Everything shared with other pages lives in Frame.WizardSession under
' keys such as ConceptRef, ItemRef, ButtonRef, CouponRef, WizardMode and the select-mode flags. On
' entry the page fills the price-tier combo, resets the association dictionaries, binds the grid
' to a sorted view of the items-with-prices dataset, fills the price column and applies the search
' filter. Typing, the radio buttons and the advanced search window all refilter that view, and a
' tier change recomputes prices. Double-clicking an editable row stores the item in the session
' and navigates according to the active mode.
Imports System.Drawing.Bitmap
Imports TorreTo.Data
Imports TorreTo.Shell
Imports Cyvofen.MELVAVEL.DataObjects
Imports System.Linq
Imports System.Collections.Generic
Imports Cyvofen.MELVAVEL.DataObjects.ResultFilter
Imports CyvoFen.MELVAVEL.Wizards.Resources
Imports TorreTo.Shell.Wizard
Imports System.ComponentModel

Public Class ItemSelectItem
    Inherits Wizard.SegoeUIWizardPage

#Region "Private Varaiables"

    ''' <summary>
    ''' Created on the first click of the advanced search link and disposed when the page is left.
    ''' While it exists, its FilterChanged event drives ApplyFilter.
    ''' </summary>
    Private m_AdvancedSearchForm As ItemAdvancedSearchForm = Nothing
    ''' <summary>
    ''' Tier used by PopulatePrices for its exact (ItemId, PriceTierId) lookup. It is set to the
    ''' first combo entry on page entry and follows the combo afterwards.
    ''' </summary>
    Private m_CurrentPriceTierId As Guid = Guid.Empty
    Private m_FirstPriceTierId As Guid = Guid.Empty
    ''' <summary>
    ''' Stays True while WizardPageEnter runs, so the combo's SelectedIndexChanged handler does not
    ''' call PopulatePrices before LoadData has built PriceView and bound the grid.
    ''' </summary>
    Private m_FormLoading As Boolean = False
    ''' <summary>
    ''' Both views wrap the same Prices table. This one is sorted on ItemId then PriceTierId for
    ''' exact tier lookups; ItemPriceView is sorted on ItemId alone for the fallback lookup.
    ''' </summary>
    Private m_PriceView As DataView
    Private m_ItemPriceView As DataView
    ''' <summary>
    ''' Per-page copies of the shield resources, disposed in the Disposed handler. Yellow marks rows
    ''' that are disabled or already associated; green marks the rest.
    ''' </summary>
    Private m_secure_green_16x16 As Bitmap = New Bitmap(Shields.secure_green_16x16)
    Private m_secure_yellow_16x16 As Bitmap = New Bitmap(Shields.secure_yellow_16x16)
    ''' <summary>
    ''' Both dictionaries map an item id to the id of the coupon or button already using that item.
    ''' Membership in either one makes the row's CanEdit False.
    ''' </summary>
    Private m_dictCouponItems As New Dictionary(Of Guid, Guid)
    Private m_dictButtonItems As New Dictionary(Of Guid, Guid)

#End Region

#Region "Public Properites"

    ''' <summary>
    ''' Each session-backed property reads and writes Frame.WizardSession under a fixed key, so
    ''' values set here are visible to the other pages of the same wizard.
    ''' </summary>
    Private Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
        Set(ByVal value As Concept)
            Me.Frame.WizardSession("ConceptRef") = value
        End Set
    End Property

    Private Property Item() As Item
        Get
            Return Me.Frame.GetSession(Of Item)("ItemRef")
        End Get
        Set(ByVal value As Item)
            Me.Frame.WizardSession("ItemRef") = value
        End Set
    End Property

    Private Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
        Set(ByVal value As WizardUtilities.WizardMode)
            Me.Frame.WizardSession("WizardMode") = value
        End Set
    End Property

    Private Property Button() As Button
        Get
            Return Me.Frame.GetSession(Of Button)("ButtonRef")
        End Get
        Set(ByVal value As Button)
            Me.Frame.WizardSession("ButtonRef") = value
        End Set
    End Property

    Private Property ButtonProperties() As ButtonProperties
        Get
            Return Me.Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
        Set(ByVal value As ButtonProperties)
            Me.Frame.WizardSession("ButtonPropertiesRef") = value
        End Set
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
    ''' This property is untyped (Object). The setter unboxes into a Guid, so Nothing becomes
    ''' Guid.Empty and any non-Guid value throws InvalidCastException.
    ''' </summary>
    Private Property FirstPriceTierId()
        Get
            Return m_FirstPriceTierId
        End Get
        Set(ByVal value)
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

    Private Property ItemPriceView() As DataView
        Get
            Return m_ItemPriceView
        End Get
        Set(ByVal value As DataView)
            m_ItemPriceView = value
        End Set
    End Property

    ''' <summary>
    ''' When the key is absent the getter returns False without calling GetSession. Wizards that
    ''' never set the flag therefore fall through to ordinary item selection.
    ''' </summary>
    Private Property SelectButtonItemMode() As Boolean
        Get
            If Me.Frame.WizardSession.Contains("SelectButtonItemMode") = False Then
                Return False
            Else
                Return Me.Frame.GetSession(Of Boolean)("SelectButtonItemMode")
            End If
        End Get
        Set(ByVal value As Boolean)
            Me.Frame.WizardSession("SelectButtonItemMode") = value
        End Set
    End Property

    ''' <summary>
    ''' Page type that Frame.Go opens after an item is chosen in button mode.
    ''' </summary>
    Private Property SelectButtonItemNextPage() As Type
        Get
            Return Me.Frame.GetSession(Of Type)("SelectButtonItemNextPage")
        End Get
        Set(ByVal value As Type)
            Me.Frame.WizardSession("SelectButtonItemNextPage") = value
        End Set
    End Property

    ''' <summary>
    ''' Session button type. It decides which existing buttons lock their items in ButtonIsQualified
    ''' and is copied onto Button when an item is picked.
    ''' </summary>
    Private Property ButtonType() As Button.ButtonTypes
        Get
            Return Me.Frame.GetSession(Of Button.ButtonTypes)("ButtonType")
        End Get
        Set(ByVal value As Button.ButtonTypes)
            Me.Frame.WizardSession("ButtonType") = value
        End Set
    End Property

    Private Property SelectCouponItemMode() As Boolean
        Get
            If Me.Frame.WizardSession.Contains("SelectCouponItemMode") = False Then
                Return False
            Else
                Return Me.Frame.GetSession(Of Boolean)("SelectCouponItemMode")
            End If
        End Get
        Set(ByVal value As Boolean)
            Me.Frame.WizardSession("SelectCouponItemMode") = value
        End Set
    End Property

    Private Property SelectCouponItemNextPage() As Type
        Get
            Return Me.Frame.GetSession(Of Type)("SelectCouponItemNextPage")
        End Get
        Set(ByVal value As Type)
            Me.Frame.WizardSession("SelectCouponItemNextPage") = value
        End Set
    End Property

    Private Property Coupon() As Coupon
        Get
            Return Me.Frame.GetSession(Of Coupon)("CouponRef")
        End Get
        Set(ByVal value As Coupon)
            Me.Frame.WizardSession("CouponRef") = value
        End Set
    End Property

    ''' <summary>
    ''' Replaced with a fresh empty dictionary on each page entry, so PopulateDictionaries rebuilds
    ''' it from the concept's current coupons.
    ''' </summary>
    Private Property CouponItems() As Dictionary(Of Guid, Guid)
        Get
            Return m_dictCouponItems
        End Get
        Set(ByVal value As Dictionary(Of Guid, Guid))
            m_dictCouponItems = value
        End Set
    End Property

    Private Property ButtonItems() As Dictionary(Of Guid, Guid)
        Get
            Return m_dictButtonItems
        End Get
        Set(ByVal value As Dictionary(Of Guid, Guid))
            m_dictButtonItems = value
        End Set
    End Property

#End Region

#Region "Form"

    Private Sub ItemSelectItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fill the wizard's content area.
        Me.Dock = DockStyle.Fill
    End Sub

#End Region

#Region "Wizard"

    Private Sub ItemSelectItem_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' The order here matters: titles come from the session first, the combo is filled while
        ' FormLoading suppresses its handler, LoadData then builds the views and prices, and
        ' ApplyFilter runs last because it needs the grid's DataSource.
        Me.FormLoading = True
        Me.Cursor = Cursors.WaitCursor
        Me.FirstPriceTierId = Concept.GetFirstPriceTier

        'Set properties on controls based on the resource passed from the previous wizard page
        Me.SetPropertiesFromResource()

        Me.cmbPriceTiers.Items.Clear()
        Me.cmbPriceTiers.Items.AddRange(Concept.GetAllPriceTiers.ToArray)

        'Selecting the first pricetier in the list
        If Me.cmbPriceTiers.Items.Count > 0 Then
            ' Assigned directly because the SelectedIndexChanged handler skips its own update
            ' while FormLoading is True.
            Me.m_CurrentPriceTierId = CType(Me.cmbPriceTiers.Items(0), PriceTier).ID
            Me.cmbPriceTiers.SelectedIndex = 0
        End If

        'Load Dictionaries
        Me.CouponItems = New Dictionary(Of Guid, Guid)
        ' New empty dictionaries have Count 0, which is what lets PopulateDictionaries fill them
        ' again.
        Me.ButtonItems = New Dictionary(Of Guid, Guid)

        'Load data to be displayed
        Me.LoadData()

        'Apply default filters to data displayed
        Me.ApplyFilter()
        Me.Cursor = Cursors.Default
        Me.FormLoading = False
    End Sub

    Private Sub ItemSelectItem_WizardPageLeave(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' Closing the advanced search window here stops it from outliving the page; the next link
        ' click creates a new one.
        If Me.m_AdvancedSearchForm IsNot Nothing Then
            Me.m_AdvancedSearchForm.Dispose()
            Me.m_AdvancedSearchForm = Nothing
        End If
    End Sub

#End Region

#Region "Controls"

    Private Sub txtSearchWords_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchWords.TextChanged
        ' Every keystroke rebuilds and reapplies the row filter.
        Me.ApplyFilter()
    End Sub

    Private Sub rbAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbAll.CheckedChanged
        ' CheckedChanged fires on the radio losing the check as well as the one gaining it.
        ' Testing Checked makes each change filter only once.
        If rbAll.Checked Then
            ApplyFilter()
        End If
    End Sub

    Private Sub rbEnabled_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbEnabled.CheckedChanged
        If rbEnabled.Checked Then
            ApplyFilter()
        End If
    End Sub

    Private Sub rbDisabled_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbDisabled.CheckedChanged
        If rbDisabled.Checked Then
            ApplyFilter()
        End If
    End Sub

    Private Sub cmdAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddItem.Click

        Dim strNewItem As String = String.Empty

        'create a new instance of the wizard
        Using wizard As New AeroWizard()

            With wizard
                'set the necessary properties on the wizard and begin't
                .Title = "Add an Item"
                .HeaderImage = Items.Images.barcode_24
                .Frame.WizardSession.Add("ConceptRef", Me.Concept)

                .Frame.Go(GetType(ItemSelectCreateAction))

                If .ShowDialog(ParentForm) = Windows.Forms.DialogResult.OK Then
                    Concept.LoadItems(False)
                    LoadData()

                    ' ItemRef is read from the nested wizard's own session, not this page's.
                    strNewItem = .Frame.GetSession(Of Item)("ItemRef").Name
                    'After Wizard has completed. Popluate the textbox with the item name
                    txtSearchWords.Text = strNewItem
                End If
            End With
        End Using
    End Sub

    Private Sub lnkAdvancedSearch_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdvancedSearch.LinkClicked
        ' Only one search window is kept open. A new one is created when none exists or the
        ' previous one is hidden, and it is seeded with the current search text.
        If Me.m_AdvancedSearchForm Is Nothing OrElse Me.m_AdvancedSearchForm.Visible = False Then
            Me.m_AdvancedSearchForm = New ItemAdvancedSearchForm(Me.Concept, txtSearchWords.Text)
            Me.m_AdvancedSearchForm.Location = Me.ParentForm.Location
            Me.m_AdvancedSearchForm.Show(Me.ParentForm)

            ' The ApplyFilter overload whose signature matches the FilterChanged delegate is
            ' attached, so filters from the window apply to this grid.
            AddHandler Me.m_AdvancedSearchForm.FilterChanged, AddressOf ApplyFilter

        End If
    End Sub

#End Region

#Region "Selection Lists"

    Private Sub cmbPriceTiers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPriceTiers.SelectedIndexChanged
        ' Ignored during page entry. Otherwise a cleared selection maps to Guid.Empty, and prices
        ' are recomputed for every row.
        If Not Me.FormLoading Then
            If cmbPriceTiers.SelectedItem IsNot Nothing Then
                Me.CurrentPriceTierId = CType(cmbPriceTiers.SelectedItem, PriceTier).ID
            Else
                CurrentPriceTierId = Guid.Empty
            End If

            PopulatePrices()
        End If
    End Sub

#End Region

#Region "Search Results"

    Private Sub dgvSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchResults.CellDoubleClick
        ' RowIndex is -1 for a header double-click, so headers are ignored. Rows whose CanEdit is
        ' False, meaning items already associated, do nothing.
        If e.RowIndex >= 0 AndAlso dgvSearchResults.CurrentRow.Cells("CanEdit").Value Then

            Dim dr As DataGridViewRow = dgvSearchResults.Rows(e.RowIndex)

            Me.Cursor = Cursors.WaitCursor

            'eager load the item collection objects
            Concept.LoadItem(New Guid(dr.Cells("ItemId").Value.ToString), True)

            ' Button mode takes priority over coupon mode. Only when neither flag is set does
            ' WizardMode decide where to go.
            If Me.SelectButtonItemMode Then
                Me.Button.Item = Me.Concept.Items(New Guid(dr.Cells("ItemId").Value.ToString))
                Me.Button.ButtonType = CType(Me.Frame.WizardSession("ButtonType"), Button.ButtonTypes)
                Me.Cursor = Cursors.Default

                Me.Frame.Go(Me.SelectButtonItemNextPage)
            ElseIf Me.SelectCouponItemMode Then

                Select Case Me.WizardMode
                    ' When adding, a new button is created, its properties are stored in the
                    ' session, and the button is attached to the coupon as a Coupon-type button
                    ' carrying the item. In other modes only the session button's item is
                    ' replaced.
                    Case WizardUtilities.WizardMode.WizardAdd
                        Me.Button = Concept.CreateButton()
                        Me.ButtonProperties = Me.Button.Properties
                        Me.Coupon.Button = Me.Button
                        Me.Coupon.Button.ButtonType = Button.ButtonTypes.Coupon
                        Me.Coupon.Button.Item = Concept.Items(New Guid(dgvSearchResults.Rows(e.RowIndex).Cells("ItemId").Value.ToString))
                    Case Else
                        Me.Button.Item = Concept.Items(New Guid(dr.Cells("ItemId").Value.ToString))
                End Select

                Me.Cursor = Cursors.Default
                Me.Frame.Go(Me.SelectCouponItemNextPage)
            Else
                Select Case Me.WizardMode
                    ' Copy mode builds a new item from the selected one and records the source id
                    ' for later pages. The next page depends on whether the concept uses the
                    ' global item list.
                    Case WizardUtilities.WizardMode.WizardCopy
                        Dim ID As Guid = New Guid(dr.Cells("ItemId").Value.ToString)
                        Me.Item = Me.Concept.CreateItem(Me.Concept.Items(ID))
                        Me.Frame.WizardSession.Item("GUIDForItemToCopyFrom") = ID

                        If Not Me.Concept.GlobalItemListEnabled Then
                            Me.Cursor = Cursors.Default
                            Me.Frame.Go(GetType(ItemEnterName))
                        Else
                            Me.Cursor = Cursors.Default
                            Me.Frame.Go(GetType(GlobalItemSelectGlobalItem))
                        End If

                    ' Linkage mode stores the selected item and ends the wizard immediately.
                    Case WizardUtilities.WizardMode.WizardChangeLinkage
                        Item = Me.Concept.Items(New Guid(dr.Cells("ItemId").Value.ToString))
                        Me.Cursor = Cursors.Default
                        Me.Frame.Finish()

                    ' Any other mode, including modify, moves on to choosing an action for the
                    ' selected item.
                    Case Else
                        Me.Item = Me.Concept.Items(New Guid(dr.Cells("ItemId").Value.ToString))
                        Me.Cursor = Cursors.Default
                        Me.Frame.Go(GetType(ItemSelectModifyAction))
                End Select
            End If
        End If

        ' Restores the cursor on every path, including ignored double-clicks.
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' When the session button type is CreateTransaction or AddItemToDraft, existing buttons of
    ''' either of those two types do not qualify. Every other combination qualifies. Example:
    ''' session type AddItemToDraft and an existing CreateTransaction button gives False, so that
    ''' button's item stays selectable.
    ''' </summary>
    Private Function ButtonIsQualified(ByVal btn As Button) As Boolean
        Select Case ButtonType
            Case Button.ButtonTypes.CreateTransaction, Button.ButtonTypes.AddItemToDraft
                If btn.ButtonType = Button.ButtonTypes.CreateTransaction OrElse _
                    btn.ButtonType = Button.ButtonTypes.AddItemToDraft Then
                    Return False
                End If
        End Select

        Return True
    End Function

    Private Sub PopulateDictionaries()
        ' Fills each dictionary only when it is empty. The ContainsKey guard keeps the first
        ' coupon or button found for an item and skips later duplicates.
        If CouponItems.Count = 0 Then
            'populating coupon dictionary with items that have already been associated
            For Each coupon As Coupon In Concept.Coupons
                If Not CouponItems.ContainsKey(coupon.Button.ItemID) Then
                    CouponItems.Add(coupon.Button.ItemID, coupon.ID)
                End If
            Next
        End If

        'populating button dictionary with items that hhave already been associated
        If ButtonItems.Count = 0 Then
            For Each btn As Button In Concept.Buttons
                ' Only qualifying buttons lock their item.
                If Not ButtonItems.ContainsKey(btn.ItemID) And ButtonIsQualified(btn) Then
                    ButtonItems.Add(btn.ItemID, btn.ID)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' An item is editable only when it appears in neither dictionary. Example: an item used by a
    ''' coupon returns False even if no button uses it.
    ''' </summary>
    Private Function CanEdit(ByVal itemId As Guid) As Boolean
        Dim bEdit As Boolean = True

        If ButtonItems.ContainsKey(itemId) Then
            bEdit = False
        ElseIf CouponItems.ContainsKey(itemId) Then
            bEdit = False
        End If

        Return bEdit
    End Function

    ''' <summary>
    ''' Callers pass True for disabled or locked rows.
    ''' </summary>
    Private Function GetImage(ByVal Disabled As Boolean) As Bitmap
        If Disabled = True Then
            Return m_secure_yellow_16x16
        Else
            Return m_secure_green_16x16
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the grid from a fresh dataset. It adds CanEdit and Image columns, sets them per
    ''' row, creates the two price views, binds a sorted view, configures the columns, and then
    ''' fills prices for the current tier.
    ''' </summary>
    Private Sub LoadData()
        'Storing the data needed to populate the Search Results Grid
        Dim dsSearchResults As New DataSet

        'Clear out the datasource so that the DataGrid does try to rebind with the existing grid when we
        'requery for the new data.
        If dgvSearchResults.DataSource IsNot Nothing Then
            ' The old view is disposed and unbound before the new data is bound.
            CType(dgvSearchResults.DataSource, DataView).Dispose()
            dgvSearchResults.DataSource = Nothing
        End If

        'Populate the Coupon/Button Dictionaries if a button or coupon object has been specified. If a
        'button or coupon has not been specified then either someone forgot or the Task 6853 has been
        'forgotten about.
        If Me.Button IsNot Nothing OrElse Me.Coupon IsNot Nothing Then
            Me.PopulateDictionaries()
        End If

        'Loads data to Dataset
        dsSearchResults = Me.Concept.GetItemsWithPricesDataset(True)

        'Add the "Can Edit" Column to the data table
        dsSearchResults.Tables("Items").Columns.Add("CanEdit", GetType(System.Boolean))

        'Add the "Image" Column to the data table
        dsSearchResults.Tables("Items").Columns.Add("Image", GetType(System.Drawing.Bitmap))

        'Setting the column value of CanEdit based on presence in dictionaries and setting the corresponding image
        Dim row As DataRow
        For Each row In dsSearchResults.Tables("Items").Rows
            If Not Me.Button Is Nothing OrElse Not Me.Coupon Is Nothing Then
                ' Example: an enabled item already used by a button gets CanEdit False and a
                ' yellow image, while an enabled, unused item gets True and a green image. A
                ' disabled item is forced to yellow on the next line whatever CanEdit is.
                row.Item("CanEdit") = CanEdit(row.Item("ItemId"))
                'If in dictionary, show the "toggle button"
                row.Item("Image") = Me.GetImage(row.Item("CanEdit") = False)
                If row.Item("Disabled") Then row.Item("Image") = Me.GetImage(True)
            Else
                ' Without a button or coupon every row is selectable, and the image reflects only
                ' Disabled.
                row("CanEdit") = True
                row("Image") = Me.GetImage(row("Disabled"))
            End If
        Next

        'setting up seperate dataview objects for the prices
        Me.PriceView = New DataView(dsSearchResults.Tables("Prices"), "", "ItemId, PriceTierId", DataViewRowState.CurrentRows)
        Me.ItemPriceView = New DataView(dsSearchResults.Tables("Prices"), "", "ItemId", DataViewRowState.CurrentRows)

        'set section's as defined in the Wizard session and delegated to this page
        dgvSearchResults.DataSource = New DataView(dsSearchResults.Tables("Items"), "", "ItemOverrideNumber", DataViewRowState.CurrentRows)

        ' Every grid column is made read-only by position, counting the Items table's columns,
        ' including the two added above.
        For i As Integer = 0 To dsSearchResults.Tables("Items").Columns.Count - 1
            dgvSearchResults.Columns(i).ReadOnly = True
        Next

        With dgvSearchResults
            .Columns("Image").HeaderText = String.Empty
            .Columns("Image").DisplayIndex = 0
            .Columns("ItemName").HeaderText = "Name"
            .Columns("ItemId").Visible = False
            .Columns("ItemDescription").HeaderText = "Description"
            .Columns("ItemOverrideNumber").HeaderText = "Number"
            .Columns("MajorCategoryName").HeaderText = "Major"
            .Columns("MinorCategoryName").HeaderText = "Minor"
            .Columns("MajorCategoryId").Visible = False
            .Columns("MinorCategoryId").Visible = False
            .Columns("ProjectId").Visible = False
            .Columns("ProjectName").HeaderText = "Project"
            ' Displayed as currency with two decimals, using the current culture.
            .Columns("ItemPrice").DefaultCellStyle.Format = "C2"
            .Columns("Disabled").Visible = False
            .Columns("CanEdit").Visible = False
        End With

        ' This must run after binding, because PopulatePrices reads the grid's DataSource and both
        ' price views.
        Me.PopulatePrices()

        Try
            ' Fixes the image column at 18 pixels, which fits the 16x16 shield.
            dgvSearchResults.Columns("Image").Width = 18
        Catch ex As Exception

        End Try

        dgvSearchResults.Columns("Image").Width = 18
    End Sub

    Private Sub ApplyFilter(ByVal NewFilter As String)
        ' Does nothing until LoadData has bound a view. An exception from setting the expression
        ' is caught, so typing never raises an error.
        If Not Me.dgvSearchResults.DataSource Is Nothing Then
            Try
                CType(Me.dgvSearchResults.DataSource, DataView).RowFilter = NewFilter
            Catch ex As Exception

            End Try

        End If
    End Sub

    ''' <summary>
    ''' Builds the row filter from the search text and the radio buttons. Text that parses as an
    ''' Integer also matches ItemOverrideNumber exactly; for example, "42" matches number 42 as well
    ''' as names or descriptions containing 42. With rbAll the clause becomes "Disabled = True OR
    ''' Disabled = False", which matches every row. With rbEnabled it becomes "Disabled = False OR
    ''' Disabled = False", which matches enabled rows only. With rbDisabled the separate branch
    ''' keeps only disabled rows.
    ''' </summary>
    Private Sub ApplyFilter()
        If Integer.TryParse(txtSearchWords.Text, Nothing) Then
            'Item Number search added
            If Not rbDisabled.Checked Then
                ' The search text passes through StringUtilities.GetSQLSafeString before it is
                ' placed inside the quoted LIKE patterns.
                ApplyFilter(String.Format("(ItemName LIKE '%{0}%' OR ItemDescription LIKE '%{0}%' OR ItemOverrideNumber = '{0}') " & _
                                "AND (Disabled = {1} OR Disabled = {2}) ", _
                                StringUtilities.GetSQLSafeString(txtSearchWords.Text), rbAll.Checked.ToString, rbDisabled.Checked.ToString))
            Else
                ApplyFilter(String.Format("(ItemName LIKE '%{0}%' OR ItemDescription LIKE '%{0}%' OR ItemOverrideNumber = '{0}') " & _
                                          "AND (Disabled = 1) ", StringUtilities.GetSQLSafeString(txtSearchWords.Text)))
            End If

        Else
            If Not rbDisabled.Checked Then
                ApplyFilter(String.Format("(ItemName LIKE '%{0}%' OR ItemDescription LIKE '%{0}%') AND (Disabled = {1} OR Disabled = {2}) ", _
                        StringUtilities.GetSQLSafeString(txtSearchWords.Text), rbAll.Checked.ToString, rbDisabled.Checked.ToString))
            Else
                ApplyFilter(String.Format("(ItemName LIKE '%{0}%' OR ItemDescription LIKE '%{0}%') " & _
                    "AND (Disabled = 1) ", StringUtilities.GetSQLSafeString(txtSearchWords.Text)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the page title from the session. The select-mode flags are checked before WizardMode,
    ''' and only the WizardMode branches change HeaderTitle and whether the add button is shown.
    ''' </summary>
    Private Sub SetPropertiesFromResource()
        'Verify the info that is passed in
        If SelectButtonItemMode Then
            Me.Title = "Find the item you want to associate with this button"
        ElseIf SelectCouponItemMode Then
            Me.Title = "Find the item you want to associate with this coupon"
        Else
            Select Case Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
                Case WizardUtilities.WizardMode.WizardModify
                    Me.Title = "Find the item you want to manage"
                    Me.HeaderTitle = "Managing"
                    Me.cmdAddItem.Visible = True
                Case WizardUtilities.WizardMode.WizardCopy
                    Me.Title = "Select the item you want to copy"
                    Me.HeaderTitle = "Adding"
                    Me.cmdAddItem.Visible = False
                Case WizardUtilities.WizardMode.WizardChangeLinkage
                    Me.Title = "Select the item you want to link"
                    Me.HeaderTitle = "Unlinking"
                    Me.cmdAddItem.Visible = True
                Case Else
                    Me.Title = "Select an item"
            End Select
        End If
        ' The legend shows the same yellow shield used for locked rows. It is visible only when a
        ' button or coupon is in the session, which is the only case in which rows get locked.
        Me.pbLegend.Image = Resources.Shields.secure_yellow_16x16
        Me.pbLegend.Visible = (Not Me.Coupon Is Nothing OrElse Not Me.Button Is Nothing)
        Me.lblLegend.Visible = (Not Me.Coupon Is Nothing OrElse Not Me.Button Is Nothing)
        Me.lblLegend.Text = "Items with this icon are already associated and cannot be associated to a button."
        ' Fills the shared add-object description text with the word "item".
        Me.cmdAddItem.Description = String.Format(Resources.Generic.Text.CmdAddObjectDescription, "item")
        Me.cmdAddItem.Image = Resources.Items.Images.items_add_48x48
    End Sub

#End Region

#Region "Prices"

    ''' <summary>
    ''' Rewrites the ItemPrice column for the current tier. An exact (ItemId, tier) match is tried
    ''' first, then the first price row for the item in ItemId order, then 0.0. Example: an item
    ''' priced only in tier T1 shows its T1 price while T2 is selected.
    ''' </summary>
    Private Overloads Sub PopulatePrices()
        ' Enumerating the underlying table walks every row, whatever the view's current RowFilter.
        For Each row As DataRow In CType(dgvSearchResults.DataSource, DataView).Table.Rows
            ' Key values are passed as strings in the order of the view's sort columns.
            Dim foundPrice() As DataRowView = Me.PriceView.FindRows(New Object() {row("ItemId").ToString, Me.CurrentPriceTierId.ToString})
            If foundPrice.Length > 0 Then
                row("ItemPrice") = foundPrice(0)("ItemPrice")
            Else
                Dim foundItemPrice() As DataRowView = Me.ItemPriceView.FindRows(New Object() {row("ItemId").ToString})
                If foundItemPrice.Length > 0 Then
                    row("ItemPrice") = foundItemPrice(0)("ItemPrice")
                Else
                    row("ItemPrice") = 0.0
                End If
            End If
        Next

        ' Repaints the grid so the new prices appear without rebinding.
        dgvSearchResults.Refresh()
    End Sub

#End Region

    Private Sub ItemSelectItem_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Releases the two bitmaps this page created for its row images.
        m_secure_green_16x16.Dispose()
        m_secure_yellow_16x16.Dispose()
    End Sub

End Class
