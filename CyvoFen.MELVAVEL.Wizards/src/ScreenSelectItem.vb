' A wizard page where the user picks the item to attach to the button held in the wizard session.
' On entering the page it fills the price tier list from the concept. It then rebuilds the map of
' items already bound to buttons, loads the items-with-prices dataset into the grid and filters
' the grid by the search text. Choosing a tier rewrites every item's shown price from a sorted
' view of the price table. Double-clicking an allowed row stores the item and button type on the
' session button and finishes the wizard.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports TorreTo.Shell
Imports TorreTo.Data
Imports CyvoFen.MELVAVEL.Wizards.Resources

<System.ComponentModel.ToolboxItem(False)> _
Public Class ScreenSelectItem
    Inherits WizardPage

#Region " Private Fields "

    Private m_AdvancedSearchForm As ItemAdvancedSearchForm = Nothing
    ''' <summary>
    ''' Maps item ID to button ID for items already bound to a qualifying button. It drives both the
    ''' shield image and the CanEdit flag, and is replaced with an empty dictionary on each page
    ''' enter so it is rebuilt from the current buttons.
    ''' </summary>
    Private m_dictButtonItems As New Dictionary(Of Guid, Guid)
    Private m_CurrentPriceTierId As Guid = Guid.Empty
    Private m_FirstPriceTierId As Guid = Guid.Empty
    ''' <summary>
    ''' True while WizardPageEnter refills the tier list, so the combo's SelectedIndexChanged
    ''' handler does not run PopulatePrices before LoadData has bound the grid and created
    ''' PriceView.
    ''' </summary>
    Private m_FormLoading As Boolean = False
    ''' <summary>
    ''' Prices table sorted by ItemId then PriceTierId; FindRows in PopulatePrices searches on
    ''' exactly this two-key sort order.
    ''' </summary>
    Private m_PriceView As DataView
    ''' <summary>
    ''' The same two bitmap instances are placed in every row's Image cell and are disposed when the
    ''' page is disposed.
    ''' </summary>
    Private m_secure_green_16x16 As New Bitmap(Resources.Shields.secure_green_16x16)
    Private m_secure_yellow_16x16 As New Bitmap(Resources.Shields.secure_yellow_16x16)

#End Region

#Region " Private Properties "

    ''' <summary>
    ''' Concept and Button are kept in the wizard session under shared keys rather than in fields,
    ''' so values set by other pages of the wizard are read here.
    ''' </summary>
    Private Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
        Set(ByVal value As Concept)
            Frame.WizardSession("ConceptRef") = value
        End Set
    End Property
    Private Property Button() As Button
        Get
            Return Frame.GetSession(Of Button)("ButtonRef")
        End Get
        Set(ByVal value As Button)
            Frame.WizardSession("ButtonRef") = value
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
            Return Me.m_PriceView
        End Get
        Set(ByVal value As DataView)
            Me.m_PriceView = value
        End Set
    End Property

#End Region

#Region " Methods "

    Private Sub ScreenSelectItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub
    Private Sub ScreenSelectItem_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        FormLoading = True
        Me.Cursor = Cursors.WaitCursor
        ' Fallback tier that PopulatePrices uses when an item has no price for the selected tier.
        FirstPriceTierId = Me.Concept.GetFirstPriceTier
        SetPropertiesFromResource() 'Ensure this is before load (page names)
        Me.cmbPriceTiers.Items.Clear()
        Me.cmbPriceTiers.Items.AddRange(concept.PriceTierGroups.ToArray)
        If Me.cmbPriceTiers.Items.Count > 0 Then
            ' The field is set directly because FormLoading stops the combo handler from setting
            ' it when SelectedIndex changes below.
            m_CurrentPriceTierId = CType(cmbPriceTiers.Items(0), PriceTier).ID
            Me.cmbPriceTiers.SelectedIndex = 0
        End If
        ' An empty map makes PopulateDictionaries rebuild it inside LoadData.
        Me.ButtonItems = New Dictionary(Of Guid, Guid)
        LoadData()
        ApplyFilter()
        Me.Cursor = Cursors.Default
        FormLoading = False
    End Sub
    ''' <summary>
    ''' Closing the page drops the advanced search form, so the next click on the link creates a
    ''' fresh one.
    ''' </summary>
    Private Sub ScreenSelectItem_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave
        'This is for advanced search.
        If Not m_AdvancedSearchForm Is Nothing Then
            m_AdvancedSearchForm.Dispose()
            m_AdvancedSearchForm = Nothing
        End If
    End Sub
    Private Sub txtSearchWords_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchWords.TextChanged
        ApplyFilter()
    End Sub
    ''' <summary>
    ''' Runs a nested wizard sharing this concept; on OK the items and grid are reloaded and the
    ''' search box is set to the new item's name, which filters the grid down to it.
    ''' </summary>
    Private Sub cmdAddItem_Click(sender As Object, e As EventArgs) Handles cmdAddItem.Click
        Dim sName As String = String.Empty

        Using wizr As New TorreTo.Shell.Wizard.AeroWizard
            With wizr
                'Define some text in a header and set an image.
                .Title = "Add an Item"
                .HeaderImage = CyvoFen.MELVAVEL.Wizards.Resources.Items.Images.barcode_24
                .Frame.WizardSession.Add("ConceptRef", Me.Concept)
                .Frame.Go(GetType(ItemSelectCreateAction))
                If .ShowDialog(Me.ParentForm) = System.Windows.Forms.DialogResult.OK Then
                    ' Reloading the items and the grid makes the new item searchable. The search
                    ' text is then set to its name and the grid filtered by it.
                    Me.Concept.LoadItems(False)
                    LoadData()
                    sName = .Frame.GetSession(Of Item)("ItemRef").Name
                    Me.txtSearchWords.Text = sName
                    Me.ApplyFilter()
                End If
            End With
        End Using
    End Sub
    Private Sub lnkAdvancedSearch_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdvancedSearch.LinkClicked
        ' A new form is made only when none exists or the current one is hidden; a visible form is
        ' left as is. Its FilterChanged event is wired to ApplyFilter so the form can drive the
        ' grid's row filter.
        If m_AdvancedSearchForm Is Nothing OrElse Not m_AdvancedSearchForm.Visible Then
            m_AdvancedSearchForm = New ItemAdvancedSearchForm(Concept, Me.txtSearchWords.Text)
            m_AdvancedSearchForm.Location = ParentForm.Location
            m_AdvancedSearchForm.Show(ParentForm)
            AddHandler m_AdvancedSearchForm.FilterChanged, AddressOf ApplyFilter
        End If
    End Sub
    Private Sub cmbPriceTiers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPriceTiers.SelectedIndexChanged
        If Not FormLoading Then
            If Not Me.cmbPriceTiers.SelectedItem Is Nothing Then
                CurrentPriceTierId = CType(Me.cmbPriceTiers.SelectedItem, PriceTier).ID
            Else
                CurrentPriceTierId = Guid.Empty
            End If
            PopulatePrices()
        End If
    End Sub
    Private Sub dgvSearchResults_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchResults.CellDoubleClick
        ' Header double-clicks (RowIndex -1) and rows whose CanEdit is False, meaning items
        ' already bound to a qualifying button, are ignored.
        If Not (e.RowIndex >= 0 AndAlso dgvSearchResults.CurrentRow.Cells("CanEdit").Value) Then
            Exit Sub
        End If
        Dim selectdItem As DataGridViewRow = dgvSearchResults.Rows(e.RowIndex)
        ' The hidden ItemId cell is turned into a Guid to look up the item; the button type comes
        ' from the session value stored under "ButtonType".
        Button.Item = Concept.Items(New Guid(selectdItem.Cells("ItemId").Value.ToString))
        Button.ButtonType = CType(Frame.WizardSession("ButtonType"), Button.ButtonTypes)
        Frame.Finish()
    End Sub
    Private Sub LoadData()
        Dim ds As New DataSet

        ' The previous view is disposed and unbound so each load binds a fresh dataset.
        If Not dgvSearchResults.DataSource Is Nothing Then
            CType(dgvSearchResults.DataSource, DataView).Dispose()
            dgvSearchResults.DataSource = Nothing
        End If

        'open the dictionaries
        PopulateDictionaries()

        'get the items with all prices
        ds = Me.Concept.GetItemsWithPricesDataset(False)

        'add the new columns
        ds.Tables("Items").Columns.Add("CanEdit", GetType(Boolean))
        ds.Tables("Items").Columns.Add("Image", GetType(Bitmap))
        Dim Dr As DataRow

        ' Items found in ButtonItems get the yellow shield and CanEdit False, others the green
        ' shield and True. When no button is in the session every row is editable, yet the image
        ' still follows ButtonItems.
        For Each Dr In ds.Tables("Items").Rows
            Dr("Image") = GetImage(Dr.Item("ItemId"))

            If Not Button Is Nothing Then
                Dr("CanEdit") = CanEdit(Dr.Item("ItemId"))
            Else
                Dr("CanEdit") = True
            End If
        Next

        PriceView = New DataView(ds.Tables("Prices"), "", "ItemId, PriceTierId", DataViewRowState.CurrentRows)

        Me.dgvSearchResults.DataSource = New DataView(ds.Tables("Items"), "", "ItemOverrideNumber", DataViewRowState.CurrentRows)

        Dim i As Int32
        For i = 0 To ds.Tables("Items").Columns.Count - 1
            Me.dgvSearchResults.Columns(i).ReadOnly = True
        Next

        With Me.dgvSearchResults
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
            .Columns("ItemPrice").DefaultCellStyle.Format = "C2"
            .Columns("Disabled").Visible = False
            .Columns("CanEdit").Visible = False
        End With

        ' Fills the ItemPrice column for the selected tier, since the dataset alone does not
        ' choose a tier.
        PopulatePrices()
    End Sub
    ''' <summary>
    ''' Only Price buttons and Function buttons whose function type is neither Spanning nor
    ''' CustomSpanning are recorded. The first qualifying button per item is kept and later ones are
    ''' skipped. For example, an item used only on a Spanning function button stays green and
    ''' selectable.
    ''' </summary>
    Private Sub PopulateDictionaries()
        If ButtonItems.Count = 0 Then
            For Each b As Button In Me.Concept.Buttons
                If Not ButtonItems.ContainsKey(b.ItemID) Then
                    'Only add the buttons of a type that cannot be associated to another button.
                    If b.ButtonType = Button.ButtonTypes.Price OrElse b.ButtonType = Button.ButtonTypes.Function Then
                        If Not (b.Properties.FunctionType = ButtonProperties.FunctionTypes.Spanning OrElse _
                                b.Properties.FunctionType = ButtonProperties.FunctionTypes.CustomSpanning) Then
                            ButtonItems.Add(b.ItemID, b.ID)
                        End If
                    End If
                End If
            Next
        End If
    End Sub
    Private Function CanEdit(ByVal itemId As Guid) As Boolean
        Dim bln As Boolean = True
        If ButtonItems.ContainsKey(itemId) Then
            bln = False
        End If
        Return bln
    End Function
    Private Function GetImage(ByVal ItemId As Guid) As Bitmap
        If ButtonItems.ContainsKey(ItemId) Then
            Return m_secure_yellow_16x16
        Else
            Return m_secure_green_16x16
        End If
    End Function
    ''' <summary>
    ''' Replaces the grid's row filter. An expression the DataView rejects is ignored, leaving the
    ''' previous filter in effect.
    ''' </summary>
    Private Sub ApplyFilter(ByVal NewFilter As String)
        If Not dgvSearchResults.DataSource Is Nothing Then
            Try
                CType(dgvSearchResults.DataSource, DataView).RowFilter = NewFilter
            Catch ex As Exception

            End Try
        End If
    End Sub
    Private Sub ApplyFilter()
        ' Whole-number text also matches ItemOverrideNumber exactly. For example, "42" finds names
        ' or descriptions containing 42 or the item numbered 42, while "ab" searches only names
        ' and descriptions.
        If Integer.TryParse(txtSearchWords.Text, Nothing) Then
            ApplyFilter(String.Format("(ItemName LIKE '%{0}%' OR ItemDescription LIKE '%{0}%' OR ItemOverrideNumber = '{0}') ", txtSearchWords.Text.Replace("'", "''")))
        Else
            ApplyFilter(String.Format("(ItemName LIKE '%{0}%' OR ItemDescription LIKE '%{0}%') ", StringUtilities.GetSQLSafeString(txtSearchWords.Text)))
        End If
    End Sub

    ''' <summary>
    ''' Sets the page title and the legend text, and must run before the page loads its data.
    ''' </summary>
    Private Sub SetPropertiesFromResource()
        Me.Title = "Find the item you want to associate with this button"
        Me.HeaderTitle = "Managing"

        Me.pbLegend.Image = Shields.secure_yellow_16x16
        Me.lblLegend.Text = "Items with this icon are already associated with another item and cannot be associated to a button."
        Me.cmdAddItem.Description = String.Format(Resources.Generic.Text.CmdAddObjectDescription, "item")
        Me.cmdAddItem.Image = Items.Images.items_add_48x48
    End Sub

    Private Sub PopulatePrices()
        ' Walks every row of the underlying table, not only the filtered ones, so prices stay
        ' correct when the filter later changes. The lookup tries the selected tier, then the
        ' first tier, then uses 0. For example, an item priced only in the first tier shows that
        ' price whichever tier is selected.
        For Each drwTmp As DataRow In CType(dgvSearchResults.DataSource, DataView).Table.Rows
            Dim aFoundRows() As DataRowView = PriceView.FindRows(New Object(1) {drwTmp("ItemId").ToString, CurrentPriceTierId.ToString})
            If aFoundRows.Length > 0 Then
                drwTmp("ItemPrice") = aFoundRows(0)("ItemPrice")
            Else
                aFoundRows = PriceView.FindRows(New Object(1) {drwTmp("ItemId").ToString, FirstPriceTierId.ToString})
                If aFoundRows.Length > 0 Then
                    drwTmp("ItemPrice") = aFoundRows(0)("ItemPrice")
                Else
                    drwTmp("ItemPrice") = 0.0
                End If
            End If
        Next
        ' Redraws the grid so the rewritten ItemPrice values appear.
        dgvSearchResults.Refresh()
    End Sub

#End Region

    ''' <summary>
    ''' Releases the shared shield bitmaps created with the page.
    ''' </summary>
    Private Sub ScreenSelectItem_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        m_secure_green_16x16.Dispose()
        m_secure_yellow_16x16.Dispose()
    End Sub

End Class
