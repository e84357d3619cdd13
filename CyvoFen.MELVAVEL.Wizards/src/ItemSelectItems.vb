Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell
Imports CyvoFen.MELVAVEL.Wizards.Resources

<System.ComponentModel.ToolboxItem(False)> _
Public Class ItemSelectItems
    Inherits SegoeUIWizardPage
    Private m_AdvancedSearchForm As ItemAdvancedSearchForm = Nothing
    Private m_CurrentPriceTierId As Guid = Guid.Empty
    Private m_FirstPriceTierId As Guid = Guid.Empty
    Private m_FormLoading As Boolean = False


    Private m_secure_green_16x16 As New Bitmap(Resources.Shields.secure_green_16x16)
    Private m_secure_yellow_16x16 As New Bitmap(Resources.Shields.secure_yellow_16x16)

    Private m_dictCouponItems As New Dictionary(Of Guid, Guid)
    Private m_dictButtonItems As New Dictionary(Of Guid, Guid)
    Private m_dgvIsDirty As Boolean
    Private m_dgvSelectedRowsItemId As New List(Of Guid)

#Region "Properties"

    Private Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
        Set(ByVal Value As Concept)
            Frame.WizardSession.Item("ConceptRef") = Value
        End Set
    End Property

    Private Property Item() As Item
        Get
            Return Frame.GetSession(Of Item)("ItemRef")
        End Get
        Set(ByVal Value As Item)
            Frame.WizardSession.Item("ItemRef") = Value
        End Set
    End Property

    Private Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
        Set(ByVal value As WizardUtilities.WizardMode)
            Frame.WizardSession.Item("WizardMode") = value
        End Set
    End Property

    Private Property Button() As Button
        Get
            Return Frame.GetSession(Of Button)("ButtonRef")
        End Get
        Set(ByVal Value As Button)
            Frame.WizardSession.Item("ButtonRef") = Value
        End Set
    End Property

    Private Property ButtonProperties() As ButtonProperties
        Get
            Return Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
        Set(ByVal Value As ButtonProperties)
            Frame.WizardSession.Item("ButtonPropertiesRef") = Value
        End Set
    End Property

    Private Property FormLoading As Boolean
        Get
            Return m_FormLoading
        End Get
        Set(ByVal Value As Boolean)
            m_FormLoading = Value
        End Set
    End Property

    Private Property CurrentPriceTierId As Guid
        Get
            Return m_CurrentPriceTierId
        End Get
        Set(ByVal Value As Guid)
            m_CurrentPriceTierId = Value
        End Set
    End Property

    Private Property FirstPriceTierId
        Get
            Return m_FirstPriceTierId
        End Get
        Set(ByVal Value)
            m_FirstPriceTierId = Value
        End Set
    End Property

    Private Property PriceView() As DataView
        Get
            Return m_PriceView
        End Get
        Set(ByVal Value As DataView)
            m_PriceView = Value
        End Set
    End Property
    Private m_PriceView As DataView


    Private Property SelectButtonItemMode() As Boolean
        Get
            ' A missing session key is read as False rather than passed to GetSession.
            If Not Frame.WizardSession.Contains("SelectButtonItemMode") Then
                Return False
            Else
                Return Frame.GetSession(Of Boolean)("SelectButtonItemMode")
            End If
        End Get
        Set(ByVal Value As Boolean)
            Frame.WizardSession.Item("SelectButtonItemMode") = Value
        End Set
    End Property

    Private Property SelectButtonItemNextPage() As Type
        Get
            Return Frame.GetSession(Of Type)("SelectButtonItemNextPage")
        End Get
        Set(ByVal Value As Type)
            Frame.WizardSession.Item("SelectButtonItemNextPage") = Value
        End Set
    End Property

    Private Property SelectCouponItemMode() As Boolean
        Get
            If Not Frame.WizardSession.Contains("SelectCouponItemMode") Then
                Return False
            Else
                Return Frame.GetSession(Of Boolean)("SelectCouponItemMode")
            End If
        End Get
        Set(ByVal Value As Boolean)
            Frame.WizardSession.Item("SelectCouponItemMode") = Value
        End Set
    End Property

    Private Property SelectCouponItemNextPage() As Type
        Get
            Return Frame.GetSession(Of Type)("SelectCouponItemNextPage")
        End Get
        Set(ByVal Value As Type)
            Frame.WizardSession.Item("SelectCouponItemNextPage") = Value
        End Set
    End Property

    Private Property Coupon() As Coupon
        Get
            Return Frame.GetSession(Of Coupon)("CouponRef")
        End Get
        Set(ByVal Value As Coupon)
            Frame.WizardSession.Item("CouponRef") = Value
        End Set
    End Property

    Private Property CouponItems() As Dictionary(Of Guid, Guid)
        Get
            CouponItems = m_dictCouponItems
        End Get
        Set(ByVal Value As Dictionary(Of Guid, Guid))
            m_dictCouponItems = Value
        End Set
    End Property

    Private Property ButtonItems() As Dictionary(Of Guid, Guid)
        Get
            Return m_dictButtonItems
        End Get
        Set(ByVal Value As Dictionary(Of Guid, Guid))
            m_dictButtonItems = Value
        End Set
    End Property

    Private Property ButtonItemList() As Dictionary(Of Guid, Button)
        Get
            Return CType(Frame.WizardSession.Item("ButtonItemsRef"), Dictionary(Of Guid, Button))
        End Get
        Set(ByVal Value As Dictionary(Of Guid, Button))
            Frame.WizardSession.Item("ButtonItemsRef") = Value
        End Set
    End Property

    Private Property ButtonType() As Button.ButtonTypes
        Get
            Return Frame.GetSession(Of Button.ButtonTypes)("ButtonType")
        End Get
        Set(ByVal value As Button.ButtonTypes)
            Frame.WizardSession.Item("ButtonType") = value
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

#Region "Event Handlers"

    Private Sub ItemSelectItems_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
        MustValidateForm = True
        SetNextPage()
    End Sub

    Private Sub ItemSelectItems_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        'Rule 1: A button can only belong to one sub concept.  While we allow a coupon concept to have an item
        'mapped to both klose and swipe buttons, we can't allow that if the buttons are in different sub concepts.

        Dim dgvRow As DataGridViewRow

        ' FormLoading stops cmbPriceTiers_SelectedIndexChanged from running PopulatePrices when
        ' SelectedIndex is set below. At that point the grid may have no DataSource or PriceView
        ' yet.
        FormLoading = True
        Cursor = Cursors.WaitCursor

        FirstPriceTierId = Concept.GetFirstPriceTier
        SetPropertiesFromResource()

        cmbPriceTiers.Items.Clear()
        cmbPriceTiers.Items.AddRange(Concept.GetAllPriceTiers.ToArray)
        If cmbPriceTiers.Items.Count > 0 Then
            ' The field is set directly because the change handler is suppressed while loading.
            ' With no tiers, the previous value stays and prices fall back to the first tier.
            m_CurrentPriceTierId = CType(cmbPriceTiers.Items.Item(0), PriceTier).ID
            cmbPriceTiers.SelectedIndex = 0
        End If

        'clear the dictionaries
        CouponItems = New Dictionary(Of Guid, Guid)
        ' PopulateDictionaries only fills empty dictionaries, so they are replaced here to force a
        ' reload from the Concept on every entry.
        ButtonItems = New Dictionary(Of Guid, Guid)

        'load the datagridview with all items from the concept
        LoadData()
        'Apply any existing filter
        ApplyFilter()
        'reset the dirty flag
        dgvIsDirty = False

        'check to see if this is the second time the user has been to this page - if so
        'then we've come back from the SelectAssociatedButtons page, so we know that
        'we have to select items in the dgv
        For Each dgvRow In dgvSearchResults.Rows
            ' ApplyFilter has already run with the old dirty flag, so selection is set again here
            ' from ButtonItemList. ButtonItemList must exist in the session, or ContainsKey
            ' throws.
            If ButtonItemList.ContainsKey(dgvRow.Cells("ItemId").Value) Then
                dgvRow.Selected = True
            Else
                dgvRow.Selected = False
            End If
        Next
        Cursor = Cursors.Default
        FormLoading = False
    End Sub

    Private Sub ItemSelectItems_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        Dim dgvrSelectedRow As DataGridViewRow

        ' The advanced search form is owned by this page and is disposed on leaving, so its filter
        ' stops reaching the grid.
        If Not m_AdvancedSearchForm Is Nothing Then
            m_AdvancedSearchForm.Dispose()
            m_AdvancedSearchForm = Nothing
        End If

        'Assign the items to the button(s)
        For Each dgvrSelectedRow In dgvSearchResults.SelectedRows
            ' Only the first row in SelectedRows is put on Button, and that order is the grid's
            ' selection order, not the display order. All selected items are carried by
            ' ButtonItemList instead. Button must already be in the session, or this line throws.
            Button.Item = Concept.Items.Item(New Guid(dgvrSelectedRow.Cells("ItemId").Value.ToString))
            Button.ButtonType = Frame.WizardSession.Item("ButtonType")
            Exit For
        Next

        ' More than one selected row names the button "Multiple Buttons".
        If dgvSearchResults.SelectedRows.Count > 1 Then
            Button.Name = "Multiple Buttons"
        Else
            Button.Name = "Single Button"
        End If

        UpdateButtonItemList()

    End Sub

    Private Sub txtSearchWords_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchWords.TextChanged
        ApplyFilter()
    End Sub

    Private Sub cmdAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddItem.Click
        Dim strItem As String = String.Empty
        Using wizAddItem As New AeroWizard
            With wizAddItem
                .Title = "Add an Item"
                .HeaderImage = Resources.Items.Images.barcode_24
                .Frame.WizardSession.Add("ConceptRef", Me.Concept)
                .Frame.Go(GetType(ItemSelectCreateAction))
                If .ShowDialog(Me.ParentForm) = Windows.Forms.DialogResult.OK Then
                    ' Items are reloaded so the new item appears. Setting the search text then
                    ' fires TextChanged, which filters the grid down to the new item.
                    Concept.LoadItems(False)
                    Me.LoadData()
                    strItem = .Frame.GetSession(Of Item)("ItemRef").Name
                    Me.txtSearchWords.Text = strItem
                End If
            End With
        End Using
    End Sub

    Private Sub lnkAdvancedSearch_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdvancedSearch.LinkClicked
        ' Only one visible advanced search form exists at a time. A hidden or closed one is
        ' replaced, and the handler is attached to each new instance.
        If m_AdvancedSearchForm Is Nothing OrElse Not m_AdvancedSearchForm.Visible Then
            m_AdvancedSearchForm = New ItemAdvancedSearchForm(Concept, Me.txtSearchWords.Text)
            m_AdvancedSearchForm.Location = Me.ParentForm.Location
            m_AdvancedSearchForm.Show(Me.ParentForm)
            AddHandler m_AdvancedSearchForm.FilterChanged, New ItemAdvancedSearchForm.FilterChangedEventHandler(AddressOf ApplyFilter)
        End If
    End Sub

    Private Sub cmbPriceTiers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPriceTiers.SelectedIndexChanged

        If Not FormLoading Then

            If cmbPriceTiers.SelectedItem IsNot Nothing Then
                CurrentPriceTierId = CType(cmbPriceTiers.SelectedItem, PriceTier).ID
            Else
                CurrentPriceTierId = Guid.Empty
            End If

            PopulatePrices()
        End If
    End Sub

    Private Sub dgvSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchResults.CellDoubleClick
        ' Header double-clicks (RowIndex -1) and rows whose item is already mapped do not move to
        ' the next page.
        If Not (e.RowIndex >= 0 AndAlso dgvSearchResults.CurrentRow.Cells("CanEdit").Value) Then
            Return
        End If

        Frame.Go(GetType(MultiRecChangeButtonColor))
    End Sub

    Private Sub dgvSearchResults_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvSearchResults.MouseClick
        'set dirty flag - this is used to determine whether to respond to the MouseUp event
        If dgvSearchResults.HitTest(e.X, e.Y).RowIndex >= 0 Then
            ' Only clicks on a row switch RefreshSelectedItems to the user's own selection.
            dgvIsDirty = True
        End If
    End Sub

    Private Sub dgvSearchResults_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvSearchResults.MouseUp
        'if we're over a row when the mouseup event triggers, then
        'we use this to load the dgvSelectedRowsItemIdList List of Guids that we
        'use in the RefreshSelectedItems sub
        Dim dgvRow As DataGridViewRow

        If dgvSearchResults.HitTest(e.X, e.Y).RowIndex >= 0 Then
            'if rows were previously selected, then clear out the list and reload it
            If dgvIsDirty Then
                ' The snapshot is rebuilt by ItemId so it survives later filtering and sorting.
                dgvSelectedRowsItemIdList.Clear()
                For Each dgvRow In dgvSearchResults.Rows
                    If dgvRow.Selected Then
                        dgvSelectedRowsItemIdList.Add(dgvRow.Cells("ItemId").Value)
                    Else
                        Continue For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub dgvSearchResults_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSearchResults.Sorted
        ' Sorting drops the row selection, so it is set again here.
        RefreshSelectedItems()
    End Sub

#End Region

#Region "Methods"

    Private Sub SetNextPage()
        Me.NextPage = GetType(MultiRecChangeButtonColor)
    End Sub


    Private Sub LoadData()
        Dim dsConcept As New DataSet
        Dim drRow As DataRow
        Dim intCtr As Integer

        'clear out the datagridview
        If Not dgvSearchResults.DataSource Is Nothing Then
            ' The old view is disposed before a new one is bound so the grid never keeps a view
            ' over the replaced DataSet.
            DirectCast(dgvSearchResults.DataSource, DataView).Dispose()
            dgvSearchResults.DataSource = Nothing
        End If

        'if the list of items is empty, then populate the
        'list of items currently mapped to buttons
        If Not Button Is Nothing Or Not Coupon Is Nothing Then
            ' Items mapped to existing buttons and coupons are needed before the rows below call
            ' CanEdit.
            PopulateDictionaries()
        End If

        dsConcept = Concept.GetItemsWithPricesDataset(False)

        'add the extra column for the determining if we can edit a specific row
        dsConcept.Tables("Items").Columns.Add("CanEdit", GetType(Boolean))

        'add the extra column for the secure indicator image
        dsConcept.Tables("Items").Columns.Add("Image", GetType(Bitmap))

        For Each drRow In dsConcept.Tables("Items").Rows
            ' Every row shares one of two Bitmap instances held by the page, not a copy.
            drRow.Item("Image") = GetImage(drRow.Item("Disabled"))
            If Not Button Is Nothing Then
                'if the button isn't disabled and the item is mapped to a different button
                drRow.Item("CanEdit") = CanEdit(drRow.Item("ItemId"))
            Else
                drRow.Item("CanEdit") = True
            End If
        Next

        ' The sort order is the search key that PopulatePrices uses with FindRows; changing it
        ' breaks the price lookup.
        PriceView = New DataView(dsConcept.Tables("Prices"), "", "ItemId, PriceTierId", DataViewRowState.CurrentRows)
        dgvSearchResults.DataSource = New DataView(dsConcept.Tables("Items"), "", "ItemOverrideNumber", DataViewRowState.CurrentRows)

        'set read only for all columns
        For intCtr = 0 To dsConcept.Tables("Items").Columns.Count - 1
            dgvSearchResults.Columns.Item(intCtr).ReadOnly = True
        Next

        'set the column headers and visibility
        With dgvSearchResults
            .Columns("Image").HeaderText = String.Empty
            .Columns("Image").DisplayIndex = 0 'When Disabled -> use yellow shield, else green Shield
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
            .Columns("ItemPrice").DefaultCellStyle.Format = "C2"
            .Columns("Disabled").Visible = False
            .Columns("CanEdit").Visible = False
        End With

        ' PopulatePrices needs the DataSource and PriceView set above.
        PopulatePrices()
        dgvSearchResults.Columns("Image").Width = 18
    End Sub

    Private Function CanEdit(ByVal itemId As Guid) As Boolean
        Dim blnCanEdit As Boolean = True

        If Not Button Is Nothing Then
            ' An item already on a qualifying button cannot be edited from this page, which blocks
            ' the double-click below.
            If ButtonItems.ContainsKey(itemId) Then
                blnCanEdit = False
            End If
        End If

        Return blnCanEdit
    End Function

    Private Function GetImage(ByVal Disabled As Boolean) As Bitmap
        If Disabled Then
            Return m_secure_yellow_16x16
        Else
            Return m_secure_green_16x16
        End If
    End Function

    Private Sub ApplyFilter(ByVal NewFilter As String)
        'prevent DataSource not a DataView exceptions
        'if paging is made before form is fully loaded
        If Not dgvSearchResults.DataSource Is Nothing Then
            Try
                ' Any exception is swallowed, and then RefreshSelectedItems is skipped for that
                ' change. Both the search box and the advanced search form set RowFilter, so
                ' whichever ran last decides the filter.
                DirectCast(dgvSearchResults.DataSource, DataView).RowFilter = NewFilter
                'refresh row selection based on association with button/coupon item
                RefreshSelectedItems()
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub ApplyFilter()
        'ensure the search words don't include apostrophes or percentage signs
        ' Only whole numbers are compared with the integer ItemOverrideNumber column; other text,
        ' such as "1.5", would make the filter invalid.
        If Integer.TryParse(Me.txtSearchWords.Text, Nothing) Then
            ' Numeric text also matches ItemOverrideNumber exactly. For example, "123" finds names
            ' or descriptions containing 123 or the item numbered exactly 123.
            ApplyFilter(String.Format("(ItemName LIKE '%{0}%' OR ItemDescription LIKE '%{0}%' OR ItemOverrideNumber = '{0}') ", StringUtilities.GetSQLSafeString(Me.txtSearchWords.Text)))
        Else
            ApplyFilter(String.Format("(ItemName LIKE '%{0}%' OR ItemDescription LIKE '%{0}%') ", StringUtilities.GetSQLSafeString(Me.txtSearchWords.Text)))
        End If
    End Sub

    Private Sub RefreshSelectedItems()
        'set hightlighted rows based on association 
        'with coupon or button item
        Dim dgvRow As DataGridViewRow

        For Each dgvRow In dgvSearchResults.Rows
            ' Setting a filter or sorting clears the grid's selection. Until the user clicks a
            ' row, selection comes from the button items; after a click, it comes from the
            ' snapshot taken on MouseUp.
            If dgvIsDirty = False Then
                If ButtonItemList.ContainsKey(dgvRow.Cells("ItemId").Value) Then
                    dgvRow.Selected = True
                Else
                    dgvRow.Selected = False
                End If
            Else
                If dgvSelectedRowsItemIdList.Contains(dgvRow.Cells("ItemId").Value) Then
                    dgvRow.Selected = True
                Else
                    dgvRow.Selected = False
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Number is used as a "selected this pass" mark. Selected rows set it to 1, any entry still at
    ''' 0 afterwards was deselected and is removed, and survivors are reset to 0. This means every
    ''' entry holds 0 between calls. For example, with A and B in the list and only B selected, A
    ''' (0) is removed and B (1) is kept and reset to 0.
    ''' </summary>
    Private Sub UpdateButtonItemList()

        Dim dgvrSelectedRow As DataGridViewRow
        Dim btn As Button
        Dim btnRemoveList As Dictionary(Of Guid, Integer)
        Dim itmGUID As Guid

        'Assign the items to the button(s)
        'loop through the items that the user has selected
        'and determine if we need to add a new button to the ButtonItemList
        'dictionary, or just set its quantity to 1 - add the NamedTimestampedObject
        'items Name, Description and Number properties
        For Each dgvrSelectedRow In dgvSearchResults.SelectedRows
            ' An item already in the list is only re-marked, so leaving and re-entering the page
            ' never creates a second button for the same item.
            If ButtonItemList.ContainsKey(dgvrSelectedRow.Cells("ItemId").Value) Then
                ButtonItemList.Item(dgvrSelectedRow.Cells("ItemId").Value).Number = 1
            Else
                ButtonItemList.Add(dgvrSelectedRow.Cells("ItemId").Value, New CyvoFen.MELVAVEL.DataObjects.Button(dgvrSelectedRow.Cells("ItemName").Value.ToString))
                btn = ButtonItemList.Item(dgvrSelectedRow.Cells("ItemId").Value)
                btn.ItemID = dgvrSelectedRow.Cells("ItemId").Value
                btn.Description = dgvrSelectedRow.Cells("ItemDescription").Value
                btn.Number = 1
                btn = Nothing
            End If
        Next

        'loop through the buttons in the ButtonItemList, and for each one of them
        'record the item id and the quantity of items on the related button.
        'Build a dictionary of item ids and quantity numbers here,
        'since we can't remove from the dictionary that we're iterating through.
        btnRemoveList = New Dictionary(Of Guid, Integer)
        ' Entries are copied out first because ButtonItemList cannot be changed while its Values
        ' are being enumerated. This copy is keyed by ItemID, so two buttons with the same ItemID
        ' would throw here.
        For Each btn In ButtonItemList.Values
            btnRemoveList.Add(btn.ItemID, btn.Number)
        Next

        'loop through the btnRemoveList dictionary.  If the quanity number
        'is 0, then remove the button, otherwise reset it to 0.
        For Each itmGUID In btnRemoveList.Keys
            If btnRemoveList.Item(itmGUID) = 0 Then
                ButtonItemList.Remove(itmGUID)
            Else
                ButtonItemList.Item(itmGUID).Number = 0 'since items are in a selection list, any selected rows should only be entered once
            End If
        Next

    End Sub
    Private Sub SetPropertiesFromResource()

        If SelectButtonItemMode Then
            Title = "Select the concept item(s) you want to add buttons for"
        ElseIf SelectCouponItemMode Then
            Title = "Find the concept item you want to associate with this coupon"
        Else
            Select Case Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
                Case WizardUtilities.WizardMode.WizardModify
                    Title = "Find the concept item you want to manage"
                    HeaderTitle = "Managing"
                Case WizardUtilities.WizardMode.WizardCopy
                    Title = "Select the concept item you want to copy"
                    HeaderTitle = "Adding"
                Case Else
                    Title = "Select an item"
            End Select
        End If

        cmdAddItem.Description = String.Format(Resources.Generic.Text.CmdAddObjectDescription, "item")
        cmdAddItem.Image = Resources.Items.Images.items_add_48x48

    End Sub

    Private Sub PopulatePrices()
        Dim rowPrice() As DataRowView
        Dim dr As DataRow

        ' Each row's price comes from the chosen tier, then from the first tier, then 0. For
        ' example, an item priced only in the first tier at 2.50 shows 2.50 under any other tier.
        ' PriceView must be sorted "ItemId, PriceTierId" so that FindRows can match the two keys
        ' in that order.
        For Each dr In DirectCast(dgvSearchResults.DataSource, DataView).Table.Rows
            rowPrice = PriceView.FindRows(New Object() {dr.Item("ItemId").ToString, CurrentPriceTierId.ToString}) 'string of correct aitem/price tier
            If rowPrice.Length > 0 Then
                dr.Item("ItemPrice") = rowPrice(0).Item("ItemPrice")
            Else
                rowPrice = PriceView.FindRows(New Object() {dr.Item("ItemId").ToString, FirstPriceTierId.ToString}) 'string of first price tier
                If rowPrice.Length > 0 Then
                    dr.Item("ItemPrice") = rowPrice(0).Item("ItemPrice")
                Else
                    dr.Item("ItemPrice") = 0.0
                End If
            End If
        Next

        dgvSearchResults.Refresh()
    End Sub

    Private Function ButtonIsQualified(ByVal btn As CyvoFen.MELVAVEL.DataObjects.Button) As Boolean
        ' When the current button type is Klose or Swipe, existing Klose or Swipe buttons are not
        ' counted. For example, an item on a Swipe button stays editable when a Klose button is
        ' being made. Other types count every existing button.
        Select Case ButtonType
            Case Button.ButtonTypes.Klose, Button.ButtonTypes.Swipe
                If btn.ButtonType = Button.ButtonTypes.Klose OrElse btn.ButtonType = Button.ButtonTypes.Swipe Then
                    Return False
                Else
                    Return True
                End If
            Case Else
                Return True
        End Select
    End Function

    Private Sub PopulateDictionaries()

        'if the list of buttons is empty, then populate the PASSED BY REFERENCE values from the Concept
        If CouponItems.Count = 0 Then
            For Each cpn As Cyvofen.MELVAVEL.DataObjects.Coupon In Concept.Coupons
                ' Each item keeps only the first coupon found for it.
                If Not CouponItems.ContainsKey(cpn.Button.ItemID) Then
                    CouponItems.Add(cpn.Button.ItemID, cpn.ID)
                End If
            Next
        End If

        'if the list of items is empty, then populate the
        'list of items currently mapped to buttons
        If ButtonItems.Count = 0 Then
            For Each btn As Cyvofen.MELVAVEL.DataObjects.Button In Concept.Buttons
                ' Only the first qualifying button per item is recorded; later buttons for the
                ' same ItemID are skipped.
                If Not ButtonItems.ContainsKey(btn.ItemID) And ButtonIsQualified(btn) Then
                    ButtonItems.Add(btn.ItemID, btn.ID)
                End If
            Next
        End If

    End Sub

    Public Overrides Function ValidateForm() As Boolean
        Dim blnValidationPassed As Boolean = True

        ' At least one selected row is required to move on.
        If dgvSearchResults.SelectedRows.Count = 0 Then Return False

        Return blnValidationPassed
    End Function

#End Region

    Private Sub ItemSelectItems_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        m_secure_green_16x16.Dispose()
        m_secure_yellow_16x16.Dispose()
    End Sub

End Class
