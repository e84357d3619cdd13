' A wizard page that lists a concept's buttons with their item prices, filters them by search
' text, enabled state and button type, and on a double-click stores the chosen button in the
' wizard session and moves on. Pages share state through keys in Frame.WizardSession: ConceptRef,
' ButtonRef, ButtonPropertiesRef, WizardMode, ButtonType and SelectOnly. On page enter the
' concept's buttons are reloaded. LoadData then binds a Buttons table to the grid and keeps a
' sorted Prices view, and PopulatePrices copies the selected tier's prices into the rows.
' ApplyFilter turns the search box and radio buttons into a DataView RowFilter, which only takes
' effect once LoadData has set the grid's data source.
Imports Cyvofen.MELVAVEL.DataObjects
Imports WizardUtilities
Imports System.ComponentModel
Imports TorreTo
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data
Imports TorreTo.UI
Imports System.Data.SqlClient
Imports TorreTo.Shell.CommandLine

<ToolboxItem(False)> _
Public Class ButtonSelectButton
#Region "MELVAVEL Object"
    ''' <summary>
    ''' The concept under "ConceptRef" is used without a null check from the page-enter handler
    ''' onward, so it must be in the session before this page is entered.
    ''' </summary>
    Private Property Concept As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
        Set(ByVal value As Concept)
            Frame.WizardSession("ConceptRef") = value
        End Set
    End Property

    ''' <summary>
    ''' Set on double-click so later pages can read the chosen or copied button under "ButtonRef";
    ''' cmdAddButton_Click reads the same key, but from the child wizard's own session.
    ''' </summary>
    Private Property Button() As Button
        Get
            Return Frame.GetSession(Of Button)("ButtonRef")
        End Get
        Set(ByVal value As Button)
            Frame.WizardSession("ButtonRef") = value
        End Set
    End Property


    Private Property ButtonProperties() As ButtonProperties
        Get
            Return Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
        Set(ByVal value As ButtonProperties)
            Frame.WizardSession("ButtonPropertiesRef") = value
        End Set
    End Property

    ''' <summary>
    ''' The mode picks the page title, whether a selection is copied, and which page follows a
    ''' selection.
    ''' </summary>
    Private Property WizardMode() As WizardMode
        Get
            Return Frame.GetSession(Of WizardMode)("WizardMode")
        End Get
        Set(ByVal value As WizardMode)
            Frame.WizardSession("WizardMode") = value
        End Set
    End Property

#End Region

#Region "Private Members"

    ''' <summary>
    ''' Kept across link clicks so a visible form is reused. It is disposed on page leave or after a
    ''' selection, and its FilterChanged event reruns ApplyFilter.
    ''' </summary>
    Private m_AdvancedSearchForm As ButtonAdvancedSearchForm = Nothing
    ''' <summary>
    ''' Guid.Empty when the combo has no selection, which makes every current-tier lookup in
    ''' PopulatePrices miss and fall back to FirstPriceTierId.
    ''' </summary>
    Private m_CurrentPriceTierId As Guid = Guid.Empty
    Private m_FirstPriceTierId As Guid = Guid.Empty
    ''' <summary>
    ''' True only when the session holds a "ButtonType" key on page enter. The grid is then limited
    ''' to that one type, and the advanced search form is opened locked to it.
    ''' </summary>
    Private m_EnforceButtonType As Boolean = False
    ''' <summary>
    ''' Setting cmbPriceTiers.SelectedIndex during page enter fires SelectedIndexChanged before
    ''' LoadData has built PriceView and the grid source, so this flag makes that handler skip
    ''' PopulatePrices.
    ''' </summary>
    Private m_FormLoading As Boolean = False
    ''' <summary>
    ''' Sorted on ButtonId, ItemId, PriceTierId so that PopulatePrices can call FindRows with keys
    ''' in exactly that order.
    ''' </summary>
    Private m_PriceView As DataView
    ''' <summary>
    ''' One copy of each shield is made per page and shared by every grid row through GetImage; both
    ''' are disposed in ButtonSelectButton_Disposed.
    ''' </summary>
    Private m_secure_green_16x16 As Bitmap = New Bitmap(Resources.Shields.secure_green_16x16)
    Private m_secure_yellow_16x16 As Bitmap = New Bitmap(Resources.Shields.secure_yellow_16x16)
#End Region

#Region "Properties"

    ''' <summary>
    ''' Whether this key is present, not its value, decides m_EnforceButtonType on page enter; a
    ''' double-click overwrites it with the selected row's type.
    ''' </summary>
    Private Property ButtonType As Button.ButtonTypes
        Get
            Return Frame.GetSession(Of Button.ButtonTypes)("ButtonType")
        End Get
        Set(ByVal Value As Button.ButtonTypes)
            Frame.WizardSession("ButtonType") = Value
        End Set
    End Property

    ''' <summary>
    ''' When true, a double-click finishes the wizard instead of moving to another page.
    ''' </summary>
    Private ReadOnly Property SelectOnly As Boolean
        Get
            Return Frame.GetSession(Of Boolean)("SelectOnly")

        End Get
    End Property

    Private Property FormLoading() As Boolean
        Get
            Return m_FormLoading
        End Get
        Set(value As Boolean)
            m_FormLoading = value
        End Set
    End Property

    Private Property CurrentPriceTierId As Guid
        Get
            Return m_CurrentPriceTierId
        End Get
        Set(value As Guid)
            m_CurrentPriceTierId = value
        End Set
    End Property

    Private Property FirstPriceTierId
        Get
            Return m_FirstPriceTierId
        End Get
        Set(value)
            m_FirstPriceTierId = value
        End Set
    End Property

    Private Property PriceView As DataView
        Get
            Return m_PriceView
        End Get
        Set(value As DataView)
            m_PriceView = value
        End Set
    End Property
#End Region

#Region "Private Implementation"
    ''' <summary>
    ''' Returns the shared bitmap instance, not a copy: yellow for a disabled button, green
    ''' otherwise.
    ''' </summary>
    Private Function GetImage(ByVal Disabled As Boolean) As Bitmap
        If Disabled Then
            Return m_secure_yellow_16x16
        Else
            Return m_secure_green_16x16
        End If
    End Function

#End Region

#Region "Event Handlers"

    Private Sub ButtonSelectModifyButton_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' The order matters: the flag is set first, the tiers are filled, buttons are reloaded,
    ''' LoadData builds the grid, and only then is the flag cleared so tier changes repopulate
    ''' prices.
    ''' </summary>
    Private Sub ButtonSelectModifyButton_WizardPageEnter(sender As Object, e As PageEventArgs) Handles MyBase.WizardPageEnter

        Cursor.Current = Cursors.WaitCursor
        FormLoading = True

        FirstPriceTierId = Concept.GetFirstPriceTier()

        'Setting the properties from the resources 
        SetPropertiesFromResources()
        ' Runs after SetPropertiesFromResources, so a true "SkipTypeSelect" hides the add button
        ' even where the mode had just made it visible.
        cmdAddButton.Visible = Not Frame.WizardSession("SkipTypeSelect")

        ' Determine if an enforcing button type is present on selection of a button.
        ' In other words from a toolbar or menu in modify mode and admin property is only enabled.
        If Frame.WizardSession("ClearButtonType") = True Then Frame.WizardSession.Remove("ButtonType")

        If Not Frame.WizardSession.Contains("ButtonType") Then
            m_EnforceButtonType = False
        Else
            m_EnforceButtonType = True
            ' On a first entry the grid has no data source yet, so this call does nothing; the
            ' later ApplyFilter after LoadData is the one that filters the new view.
            ApplyFilter()
        End If

        'Clean off the list
        cmbPriceTiers.Items.Clear()
        cmbPriceTiers.Items.AddRange(Concept.GetAllPriceTiers.ToArray)

        If cmbPriceTiers.Items.Count > 0 Then
            'Set the current price tier id to the first one in the list
            'If it will be the only one, there's no point in making the user pick it
            CurrentPriceTierId = CType(cmbPriceTiers.Items(0), PriceTier).ID
            ' This raises SelectedIndexChanged, but FormLoading is True, so prices are filled
            ' later by LoadData rather than here.
            cmbPriceTiers.SelectedIndex = 0
        End If


        ' This blocks reutilization of previously loaded and then modified button properly
        Concept.LoadButtons(False)

        ' Load the view with the concept's buttons on wizard startup.  
        LoadData()

        ' LoadData replaces the grid's DataView, which drops any earlier RowFilter, so the filter
        ' must be applied again here.
        ApplyFilter()

        FormLoading = False

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Disposing the search form on leave means the next link click on re-entry builds a fresh one
    ''' for the current concept and text.
    ''' </summary>
    Private Sub ButtonSelectModifyButton_WizardPageLeave(sender As Object, e As PageEventArgs) Handles MyBase.WizardPageLeave

        If m_AdvancedSearchForm IsNot Nothing Then
            m_AdvancedSearchForm.Dispose()
            m_AdvancedSearchForm = Nothing
        End If

    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the radio button losing its check and the one gaining it;
    ''' filtering only on the checked one avoids running the filter twice.
    ''' </summary>
    Private Sub rbAll_CheckedChanged(sender As Object, e As EventArgs) Handles rbAll.CheckedChanged
        If rbAll.Checked Then ApplyFilter()
    End Sub

    Private Sub rbEnabled_CheckedChanged(sender As Object, e As EventArgs) Handles rbEnabled.CheckedChanged
        If rbEnabled.Checked Then ApplyFilter()
    End Sub

    Private Sub rbDisabled_CheckedChanged(sender As Object, e As EventArgs) Handles rbDisabled.CheckedChanged
        If rbDisabled.Checked Then ApplyFilter()
    End Sub

    '/// <summary>
    '/// Filters the grid by the txtSearchWords content
    '/// </summary>
    Private Sub txtSearchWords_TextChanged(sender As Object, e As EventArgs) Handles txtSearchWords.TextChanged
        ApplyFilter()
    End Sub

    ''' <summary>
    ''' Runs a separate wizard whose session holds only ConceptRef. On OK it reloads buttons and the
    ''' grid, then puts the new name in the search box so TextChanged filters the grid to it.
    ''' </summary>
    Private Sub cmdAddButton_Click(sender As Object, e As EventArgs) Handles cmdAddButton.Click
        ' Launch the create wizard for a new button.
        Dim ButtonName As String = String.Empty
        Using wizard As New AeroWizard
            With wizard
                .Title = "Add a button"
                .HeaderImage = Resources.ButtonBlue.Button_Blue_48x48
                .Frame.WizardSession.Add("ConceptRef", Concept)
                .Frame.Go(GetType(ButtonSelectCreateAction))
                Dim DialogResult As Windows.Forms.DialogResult = .ShowDialog(ParentForm)

                If DialogResult = Windows.Forms.DialogResult.OK Then
                    ButtonName = .Frame.GetSession(Of Button)("ButtonRef").Name
                    Concept.LoadButtons(False)
                    LoadData()
                    txtSearchWords.Text = ButtonName
                End If
            End With
        End Using
    End Sub

    '/// <summary>
    '/// Launches the advanced search dialog
    '/// </summary>
    Private Sub lnkAdvancedSearch_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkAdvancedSearch.LinkClicked

        ' A new form is built only when none exists or the current one is hidden; a visible form
        ' is left as it is.
        If m_AdvancedSearchForm Is Nothing OrElse Not m_AdvancedSearchForm.Visible Then

            If m_EnforceButtonType Then
                m_AdvancedSearchForm = New ButtonAdvancedSearchForm(Concept, txtSearchWords.Text, True, ButtonType)
            Else
                m_AdvancedSearchForm = New ButtonAdvancedSearchForm(Concept, txtSearchWords.Text, False, Nothing)
            End If

            'Set the location to match the wizard
            m_AdvancedSearchForm.Location = ParentForm.Location
            m_AdvancedSearchForm.Show(ParentForm)

            AddHandler m_AdvancedSearchForm.FilterChanged, AddressOf ApplyFilter

        End If

    End Sub

    ''' <summary>
    ''' Ignored while FormLoading is set; otherwise a changed tier repopulates every row's price.
    ''' </summary>
    Private Sub cmbPriceTiers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPriceTiers.SelectedIndexChanged

        If Not FormLoading Then

            If Not cmbPriceTiers.SelectedItem Is Nothing Then
                ' A new tier recomputes prices for all rows, including those hidden by the filter.
                CurrentPriceTierId = CType(cmbPriceTiers.SelectedItem, PriceTier).ID
            Else
                ' An empty tier sends every row to the FirstPriceTierId fallback in
                ' PopulatePrices.
                CurrentPriceTierId = Guid.Empty
            End If

            PopulatePrices()

        End If

    End Sub

    Private Sub dgvSearchResults_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSearchResults.CellDoubleClick

        ' Header-row clicks report RowIndex -1 and are ignored.
        If e.RowIndex >= 0 Then

            Dim row As DataGridViewRow = dgvSearchResults.Rows(e.RowIndex)
            ' The type is read from the fourth cell by position rather than by name, so it depends
            ' on the Buttons table's column order.
            ButtonType = CType(row.Cells(3).Value, Button.ButtonTypes)
            ' The full button is loaded by id before it is read from Concept.Buttons below.
            Concept.LoadButton(New System.Guid(row.Cells("ButtonId").Value.ToString()), False)
            If (WizardMode = WizardMode.WizardCopy) Then
                ' In copy mode CreateButton is given the existing button and its result becomes
                ' the session button; in other modes the loaded button itself is used.
                Button = Concept.CreateButton(Concept.Buttons(New System.Guid(row.Cells("ButtonId").Value.ToString())))
            Else
                Button = Concept.Buttons(New System.Guid(row.Cells("ButtonId").Value.ToString()))
            End If
            ButtonProperties = Button.Properties
            row = Nothing


            'if called with an existing advanced search dialog, get rid of it now
            If ((Not m_AdvancedSearchForm Is Nothing) AndAlso (Not m_AdvancedSearchForm.IsDisposed)) Then
                m_AdvancedSearchForm.Hide()
                m_AdvancedSearchForm.Dispose()
            End If

            ' SelectOnly finishes the wizard. Copy and add go to item selection, with session keys
            ' naming ButtonItemButtonEnterDescription as its next page and turning on its select
            ' mode. Modify goes to ButtonSelectModifyAction.
            If SelectOnly Then
                Frame.Finish()
            Else
                If (WizardMode = WizardMode.WizardCopy Or WizardMode = WizardMode.WizardAdd) Then
                    Frame.WizardSession.Item("SelectButtonItemNextPage") = GetType(ButtonItemButtonEnterDescription)
                    Frame.WizardSession.Item("SelectButtonItemMode") = True
                    Frame.Go(GetType(ItemSelectItem))
                Else
                    Frame.Go(GetType(ButtonSelectModifyAction))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows a wait cursor while LoadData rebuilds the grid from a freshly fetched dataset.
    ''' </summary>
    Private Sub cmdRefreshList_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

        Cursor = Cursors.WaitCursor
        LoadData(True)
        Cursor = Cursors.Default

    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Fetches a dataset with Buttons and Prices tables, adds a shield image per button, binds a
    ''' name-sorted view to the grid, sets up the columns by name, and then fills prices for the
    ''' current tier.
    ''' </summary>
    Private Sub LoadData(Optional ByVal RefreshData As Boolean = False)

        Dim buttonsDataset As DataSet = New DataSet

        buttonsDataset = Concept.GetButtonsWithPricesDataset(True)

        ' The Image column exists only client-side; the grid generates a column for it along with
        ' the dataset columns.
        buttonsDataset.Tables("Buttons").Columns.Add("Image", GetType(Bitmap))

        Dim drv As DataRow
        For Each drv In buttonsDataset.Tables("Buttons").Rows
            drv.Item("Image") = GetImage(drv.Item("Disabled"))
        Next

        ' This sort order must match the key order passed to FindRows in PopulatePrices, or the
        ' lookups will not match.
        PriceView = New DataView(buttonsDataset.Tables("Prices"), "", "ButtonId, ItemId, PriceTierId", DataViewRowState.CurrentRows)

        ' Each column name used below must exist in the Buttons table, because the grid's columns
        ' are generated from this view.
        dgvSearchResults.DataSource = New DataView(buttonsDataset.Tables("Buttons"), "", "ButtonName", DataViewRowState.CurrentRows)

        Dim gridView As DataGridView = dgvSearchResults

        gridView.Columns("Image").HeaderText = String.Empty
        gridView.Columns("Image").DisplayIndex = 0

        gridView.Columns("ButtonName").HeaderText = "Name"
        gridView.Columns("ButtonName").Frozen = True

        gridView.Columns("ButtonId").Visible = False

        gridView.Columns("ButtonDescription").HeaderText = "Description"
        gridView.Columns("ButtonDescription").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        gridView.Columns("ButtonType").Visible = False
        gridView.Columns("ButtonTypeName").HeaderText = "Type"

        gridView.Columns("ItemId").Visible = False
        gridView.Columns("ItemName").HeaderText = "Item"

        gridView.Columns("ProjectId").Visible = False
        gridView.Columns("ProjectName").HeaderText = "Project"

        gridView.Columns("MajorCategoryId").Visible = False
        gridView.Columns("MinorCategoryId").Visible = False

        gridView.Columns("ItemPrice").DefaultCellStyle.Format = "C2"
        gridView.Columns("ItemPrice").HeaderText = "Price"

        gridView.Columns("Disabled").Visible = False

        gridView = Nothing
        ' An 18-pixel width fits the 16x16 shield icons.
        dgvSearchResults.Columns("Image").Width = 18
        ' Populate with current price tier's info
        PopulatePrices()

    End Sub

    '/// <summary>
    '/// Filters the grid based on the filter string
    '/// </summary>
    Private Sub ApplyFilter()

        ' With no enforced type, four types are allowed: Button, Toolbar, Submenu and LinkGroup.
        ' With an enforced type, only the session's type is allowed. The search text is matched
        ' against name, description, item and project.
        If Not m_EnforceButtonType Then

            ' With rbAll checked the clause becomes "Disabled = True OR Disabled = False", so
            ' every row passes. With rbEnabled checked it becomes "Disabled = False OR Disabled =
            ' False", so only enabled rows pass.
            If Not rbDisabled.Checked Then
                ApplyFilter(String.Format("(ButtonName LIKE '%{0}%' OR ButtonDescription LIKE '%{0}%' OR ItemName LIKE '%{0}%' OR ProjectName LIKE '%{0}%') AND (ButtonType = {1} OR ButtonType = {2} OR ButtonType = {3} OR ButtonType = {4}) AND (Disabled = {5} OR Disabled = {6}) ", StringUtilities.GetSQLSafeString(txtSearchWords.Text), Convert.ToInt32(Button.ButtonTypes.Button), Convert.ToInt32(Button.ButtonTypes.Toolbar), Convert.ToInt32(Button.ButtonTypes.Submenu), Convert.ToInt32(Button.ButtonTypes.LinkGroup), rbAll.Checked.ToString, rbDisabled.Checked.ToString))
            Else
                ApplyFilter(String.Format("(ButtonName LIKE '%{0}%' OR ButtonDescription LIKE '%{0}%' OR ItemName LIKE '%{0}%' OR ProjectName LIKE '%{0}%') AND (ButtonType = {1} OR ButtonType = {2} OR ButtonType = {3} OR ButtonType = {4}) AND (Disabled = 1) ", StringUtilities.GetSQLSafeString(txtSearchWords.Text), Convert.ToInt32(Button.ButtonTypes.Button), Convert.ToInt32(Button.ButtonTypes.Toolbar), Convert.ToInt32(Button.ButtonTypes.Submenu), Convert.ToInt32(Button.ButtonTypes.LinkGroup)))
            End If

        Else

            If Not rbDisabled.Checked Then
                ApplyFilter(String.Format("(ButtonName LIKE '%{0}%' OR ButtonDescription LIKE '%{0}%' OR ItemName LIKE '%{0}%' OR ProjectName LIKE '%{0}%') AND (ButtonType = {1}) AND (Disabled = {2} OR Disabled = {3})", StringUtilities.GetSQLSafeString(txtSearchWords.Text), Convert.ToInt32(ButtonType), rbAll.Checked.ToString, rbDisabled.Checked.ToString))
            Else
                ApplyFilter(String.Format("(ButtonName LIKE '%{0}%' OR ButtonDescription LIKE '%{0}%' OR ItemName LIKE '%{0}%' OR ProjectName LIKE '%{0}%') AND (ButtonType = {1}) AND (Disabled = 1)", StringUtilities.GetSQLSafeString(txtSearchWords.Text), Convert.ToInt32(ButtonType)))
            End If

        End If
    End Sub

    '/// <summary>
    '/// Sets a new filter on the grid
    '/// </summary>
    '/// <param name="NewFilter">Filter string in SQL US format</param>
    Private Sub ApplyFilter(ByVal NewFilter As String)

        ' Any exception from setting RowFilter is discarded. Before LoadData has bound a source,
        ' the call has no effect.
        If dgvSearchResults.DataSource IsNot Nothing Then

            Try
                CType(dgvSearchResults.DataSource, DataView).RowFilter = NewFilter
            Catch ex As Exception
            End Try

        End If

    End Sub

    '/// <summary>
    '/// Sets UI-related properties from corresponding resources
    '/// </summary>
    '/// <remarks></remarks>
    Private Sub SetPropertiesFromResources()

        ' Modes other than copy and modify, such as add, leave the title and the add button's
        ' visibility unchanged here.
        Select Case WizardMode

            Case WizardMode.WizardCopy
                Me.Title = Resources.Buttons.Text.ButtonSelectButtonCopy_Title
                cmdAddButton.Visible = False

            Case WizardMode.WizardModify
                cmdAddButton.Visible = True
                If SelectOnly Then
                    Me.Title = Resources.Buttons.Text.ButtonSelectButtonFromScreen_Title
                Else
                    Me.Title = Resources.Buttons.Text.ButtonSelectButtonModify_Title
                End If

        End Select

        lblHeaderText.Text = Resources.Buttons.Text.ButtonSelectButton_lblSearch

        cmdAddButton.Text = String.Format(Resources.Generic.Text.CmdAddObjectText, "button")
        cmdAddButton.Description = String.Format(Resources.Generic.Text.CmdAddObjectDescription, "button")
        cmdAddButton.Image = Resources.ButtonBlue.Button_Blue_Green_Add_48x48

    End Sub

    ''' <summary>
    ''' Every row of the underlying table is updated, including rows hidden by the filter. For
    ''' example, a row with no price in the current tier but 2.50 in the first tier shows 2.50, and
    ''' a row with neither shows 0.
    ''' </summary>
    Private Sub PopulatePrices()
        Dim SearchResults As DataRowView()
        ' Populate with current price tier's info

        For Each row As DataRow In CType(dgvSearchResults.DataSource, DataView).Table.Rows

            ' ItemId and the tier are passed as text, and FindRows converts them to the Prices
            ' column types when comparing.
            SearchResults = PriceView.FindRows(New Object() {row("ButtonId"), row("ItemId").ToString, CurrentPriceTierId.ToString})

            If SearchResults.Length > 0 Then

                row("ItemPrice") = SearchResults(0)("ItemPrice")

            Else

                SearchResults = PriceView.FindRows(New Object() {row("ButtonId"), row("ItemId").ToString, FirstPriceTierId.ToString})

                If SearchResults.Length > 0 Then
                    row("ItemPrice") = SearchResults(0)("ItemPrice")
                Else
                    'Everything failed, so set price to 0
                    row("ItemPrice") = 0.0
                End If

            End If

        Next

        ' The values were changed on the table rather than through the grid, so the grid is
        ' repainted to show them.
        dgvSearchResults.Refresh()

    End Sub

#End Region

    ''' <summary>
    ''' Releases the two shared shield bitmaps that every Image cell of the loaded tables refers to.
    ''' </summary>
    Private Sub ButtonSelectButton_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        m_secure_green_16x16.Dispose()
        m_secure_yellow_16x16.Dispose()
    End Sub

End Class
