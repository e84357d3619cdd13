Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities
Imports Cyvofen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.Resources
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data


''' <summary>
''' This wizard page lets the user tick the buttons of a modifier group. Ticks are kept in a data
''' set cached in the wizard session, and they are applied to ModifierGroup.Modifiers when the page
''' is left with a valid selection.
''' </summary>
Public Class ModifierGroupSelectButton


#Region "Fields"

    'Advanced search form
    Private m_AdvancedSearchForm As ButtonAdvancedSearchForm = Nothing

    'Price Tier
    Private m_CurrentPriceTierId As New Guid
    Private m_FirstPriceTierId As New Guid

    'Dictionary containing all the ButtonModifiers (from drop down-list) in one dictionary.  When the Finish button is clicked
    'we'll search through this list, add any new buttons to the ModifierGroup and remove any that were removed.
    Private m_ButtonModifiersDictionary As Dictionary(Of Guid, DataRow) = New Dictionary(Of Guid, DataRow)

    'True when the form is loading, used to prevent event ordering problems
    Private m_FormLoading As Boolean = False

    ''' <summary>
    ''' This is a sorted view over the Prices table, used by PopulatePrices to look up a price per
    ''' item, button and tier.
    ''' </summary>
    Private m_PriceView As DataView

    ''' <summary>
    ''' This holds the number of ticked rows from UpdateLabelCounter, not the number of distinct
    ''' buttons.
    ''' </summary>
    Private m_selected_count As Integer

#End Region


#Region "Properties"

    'Concept
    Private ReadOnly Property Concept As Concept
        Get
            ' Session keys used here must match those set by the pages that start this wizard.
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    'ModifierGroup
    Private Property ModifierGroup As ModifierGroup
        Get
            Return Frame.GetSession(Of ModifierGroup)("ModifierGroupRef")
        End Get
        Set(value As ModifierGroup)
            Frame.WizardSession("ModifierGroupRef") = value
        End Set
    End Property

    'Source ModifierGroup
    Private Property SourceModifierGroup As ModifierGroup
        Get
            Return Frame.GetSession(Of ModifierGroup)("SourceModifierGroupRef")
        End Get
        Set(value As ModifierGroup)
            Frame.WizardSession("SourceModifierGroupRef") = value
        End Set
    End Property

    'Wizard mode
    Private ReadOnly Property WizardMode As WizardMode
        Get
            Return Frame.GetSession(Of WizardMode)("WizardMode")
        End Get
    End Property

    'Current pricetier
    Private Property CurrentPriceTierId As Guid
        Get
            Return m_CurrentPriceTierId
        End Get
        Set(value As Guid)
            m_CurrentPriceTierId = value
        End Set
    End Property

    'First pricetier
    Private Property FirstPriceTierId
        Get
            Return m_FirstPriceTierId
        End Get
        Set(value)
            m_FirstPriceTierId = value
        End Set
    End Property

    'Price View
    Private Property PriceView As DataView
        Get
            Return m_PriceView
        End Get
        Set(value As DataView)
            m_PriceView = value
        End Set
    End Property

    'Form Loading
    Private Property FormLoading As Boolean
        Get
            Return m_FormLoading
        End Get
        Set(value As Boolean)
            m_FormLoading = value
        End Set
    End Property

    'ButtonModifier
    Private Property ButtonModifiers As Dictionary(Of Guid, DataRow)
        Get
            Return m_ButtonModifiersDictionary
        End Get
        Set(value As Dictionary(Of Guid, DataRow))
            m_ButtonModifiersDictionary = value
        End Set
    End Property

    'Original Modifiers
    Private Property OriginalButtonModifiers As List(Of Guid)
        Get
            Return Frame.GetSession(Of List(Of Guid))("OriginalModifiers")
        End Get
        Set(value As List(Of Guid))
            Frame.WizardSession("OriginalModifiers") = value
        End Set
    End Property


#End Region


#Region "Event Handlers"

    ''' <summary>
    ''' Base controls on the form load
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ModifierGroupSelectButton_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        MustValidateForm = True

        SetNextPage()
    End Sub

    ''' <summary>
    ''' When the Page is enterd
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ModifierGroupSelectButton_WizardPageEnter(sender As Object, e As PageEventArgs) Handles MyBase.WizardPageEnter

        FormLoading = True

        'Show WaitCursor
        Me.Cursor = Cursors.WaitCursor

        'get first PriceTier
        FirstPriceTierId = Concept.GetFirstPriceTier()

        'Set properties
        SetPropertiesFromResource()

        'Hide validation message
        lblErrorMessage.Visible = False

        'Setup Price tier combobox list
        cmbPriceTiers.Items.Clear()
        cmbPriceTiers.Items.AddRange(Concept.GetAllPriceTiers().ToArray)

        'Select first
        If cmbPriceTiers.Items.Count > 0 Then
            ' This must be set before LoadData, because PopulatePrices reads it.
            CurrentPriceTierId = CType(cmbPriceTiers.Items(0), PriceTier).ID
            cmbPriceTiers.SelectedIndex = 0
        End If

        'Load data
        LoadData()

        'Apply filter text
        ApplyFilter()

        'SET NEXTPAGE target
        SetNextPage()

        'Set the counter label
        UpdateLabelCounter()

        'Hide WaitCursor
        Me.Cursor = Cursors.Default

        FormLoading = False

    End Sub

    'After leaving the page
    Private Sub ModifierGroupSelectButton_WizardPageLeave(sender As Object, e As PageEventArgs) Handles MyBase.WizardPageLeave


        '------------------------------------------
        'Update the modifiers with the changes (add/remove)
        '------------------------------------------
        Dim removeModifierList As New Dictionary(Of Guid, ModifierGroupButton)()
        Dim previousButtonList As New Hashtable


        ' Changes are written back only for a valid selection. The advanced search form is
        ' disposed either way.
        If ValidateForm() Then
            'Check all the checkboxes in the grid,
            'if a box is checked and kitcomponentid is not present in the ModifierGroupModifiers list then add it
            '    if the box is not checked and kitcomponentid is present in the list then remove it
            For Each row As DataRow In CType(dgvSearchResults.DataSource, DataView).Table.Rows
                ' A ButtonId can appear in several rows, so only the first row seen for each
                ' button decides whether it is added or removed. Later rows for that button are
                ' skipped, even if their Select value differs.
                If Not previousButtonList.ContainsKey(row("ButtonId")) Then
                    If CType(row("Select"), Boolean) Then
                        If Not ButtonModifiers.ContainsKey(row("ButtonId")) Then
                            ButtonModifiers.Add(row("ButtonId"), row)
                        End If
                        previousButtonList.Add(row("ButtonId"), row("ButtonName"))
                    Else
                        ' Removing a key that is not present does nothing.
                        ButtonModifiers.Remove(row("ButtonId"))
                        previousButtonList.Add(row("ButtonId"), row("ButtonName"))
                    End If
                End If
            Next


            'Check all the datarows with [Select] = TRUE, if the ButtonId is not present in the DeignerModifiers list then add it
            '   if ModifierGroupButtonId is DBNull then it's a newly added Modifier and has not been saved yet, so no need to check if that is in the array
            For Each row As DataRow In ButtonModifiers.Values
                ' A DBNull id marks a row that has no saved ModifierGroupButton. The containment
                ' check stops repeated page leaves from adding the same button twice.
                If IsDBNull(row("ModifierGroupButtonId")) Then
                    If Not ModifierGroupContainsButton(row("ButtonId")) Then
                        Dim modifierGroupButton As New ModifierGroupButton
                        modifierGroupButton.ButtonId = row("ButtonId")
                        modifierGroupButton.ModifierGroup = ModifierGroup
                        ModifierGroup.Modifiers.Add(modifierGroupButton)
                    End If
                End If
            Next

            ' The removals are collected first, so this loop never changes ModifierGroup.Modifiers
            ' while it is enumerating it.
            For Each item In ModifierGroup.Modifiers
                If Not ButtonModifiers.ContainsKey(item.ButtonId) Then
                    removeModifierList.Add(item.ButtonId, item)
                End If
            Next

            'Loop thru the removelist to mark as Deleted or remove
            For Each modifierToRemove In removeModifierList.Values
                ' OriginalButtonModifiers is recorded only once per wizard session, at the first
                ' load. Buttons the group had then are removed with the True flag. Buttons added
                ' during this session are only dropped from the collection.
                If OriginalButtonModifiers.Contains(modifierToRemove.ButtonId) Then
                    ModifierGroup.Modifiers.Remove(modifierToRemove, True)
                Else
                    'If it wasn't already marked as deleted then just remove it from the collection
                    ModifierGroup.Modifiers.Remove(modifierToRemove)
                End If
                modifierToRemove.ModifierGroupId = Guid.Empty
            Next

            ' LoadData compares against this id before reusing the cached data set, so stays in
            ' sync with the group that was written back.
            Frame.WizardSession("ModifierGroupId") = ModifierGroup.ID
        End If

        'Cleanup
        If m_AdvancedSearchForm IsNot Nothing Then
            m_AdvancedSearchForm.Dispose()
            m_AdvancedSearchForm = Nothing
        End If

    End Sub

    'Keyword filter textbox
    Private Sub txtSearchWords_TextChanged(sender As Object, e As EventArgs) Handles txtSearchWords.TextChanged
        ApplyFilter()
    End Sub

    'Advanced search
    Private Sub lnkAdvancedSearch_Click(sender As Object, e As EventArgs) Handles lnkAdvancedSearch.Click

        ' A new advanced search form is created only when none is currently shown.
        If m_AdvancedSearchForm Is Nothing OrElse m_AdvancedSearchForm.Visible = False Then

            'Create button types list
            Dim types As New Dictionary(Of Integer, Button.ButtonTypes)
            ' The keys are the integer values of the button types.
            types.Add((Button.ButtonTypes.Data), Button.ButtonTypes.Data)
            types.Add((Button.ButtonTypes.Image), Button.ButtonTypes.Image)

            'Create advanced search form
            m_AdvancedSearchForm = New ButtonAdvancedSearchForm(Concept, txtSearchWords.Text, types)
            m_AdvancedSearchForm.Location = ParentForm.Location
            m_AdvancedSearchForm.Show(Me.ParentForm)

            'Handle filter changed event
            AddHandler m_AdvancedSearchForm.FilterChanged, AddressOf ApplyFilter

        End If
    End Sub

    'Pricetier selection changed
    Private Sub cmbPriceTiers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPriceTiers.SelectedIndexChanged

        ' While the page is entering, setting SelectedIndex raises this event. CurrentPriceTierId
        ' is already set there, and LoadData fills the prices, so the handler does nothing during
        ' load.
        If Not FormLoading Then

            If cmbPriceTiers.SelectedItem IsNot Nothing Then
                CurrentPriceTierId = CType(cmbPriceTiers.SelectedItem, PriceTier).ID
            Else
                CurrentPriceTierId = Guid.Empty
            End If


            If dgvSearchResults.DataSource IsNot Nothing Then
                PopulatePrices()
            End If
        End If
    End Sub

    'Cell double clicked
    Private Sub dgvSearchResults_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSearchResults.CellDoubleClick
        If e.RowIndex >= 0 Then
            ' A double-click on any cell of a row toggles that row's Select checkbox. The change
            ' then runs through CellValueChanged like a click does.
            Me.dgvSearchResults.Rows(e.RowIndex).Cells("Select").Value = CBool(Not Me.dgvSearchResults.Rows(e.RowIndex).Cells("Select").Value)
        End If
    End Sub

    'Manage Buttons
    Private Sub cmdManageButtons_Click(sender As Object, e As EventArgs) Handles cmdManageButtons.Click

        Using wizard As New AeroWizard()
            With wizard
                .Title = "Manage Buttons"
                .HeaderImage = Buttons.Images.Button_48x48

                'Load the wiz session data
                .Frame.WizardSession.Add("ConceptRef", Concept)
                .Frame.WizardSession.Add("WizardMode", WizardUtilities.WizardMode.WizardModify)
                .Frame.WizardSession("ClearButtonType") = True


                'Go straight to the Default Info
                .Frame.Go(GetType(ButtonSelectButton))

                'Run the wizard
                .ShowDialog(ParentForm)

                'after the management occurs - refresh the concept to get all of the added buttons
                Concept.LoadButtons(False)

                'reload data
                LoadData(True)
            End With
        End Using
    End Sub
#End Region


#Region "Datagrid functions"

    Private Sub dgvSearchResults_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvSearchResults.CellMouseUp
        'Intercept the click and manually raise an OnEditChanged event
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = dgvSearchResults.Columns("Select").Index Then
            ' Committing the edit on mouse-up makes a checkbox click raise CellValueChanged at
            ' once, rather than only when the cell loses focus.
            dgvSearchResults.EndEdit()
            dgvSearchResults.RefreshEdit()
        End If
    End Sub

    Private Sub dgvSearchResults_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSearchResults.CellValueChanged
        If Not FormLoading AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex = dgvSearchResults.Columns("Select").Index Then
            UpdateLabelCounter()
            ' Once 55 rows are ticked, every change revalidates. The error appears as soon as the
            ' distinct-button limit is passed and clears again when the count falls back to 55.
            If m_selected_count >= 55 Then
                Me.ValidateForm()
            End If
        End If
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Load data into the data grid and maintain selected rows through multiple loads
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadData(Optional ByVal forceRefresh As Boolean = False)

        Dim data As New DataSet
        Dim modifierIds As New List(Of Guid)

        'remove old data
        If dgvSearchResults.DataSource IsNot Nothing Then
            ' The previous view is released before the grid is rebound to the new data.
            CType(dgvSearchResults.DataSource, DataView).Dispose()
            dgvSearchResults.DataSource = Nothing
        End If

        'get the data from the session if available
        If Frame.WizardSession.ContainsKey("Temp.ButtonModifiersDataSet") AndAlso CType(Frame.WizardSession("ModifierGroupId"), Guid) = ModifierGroup.ID AndAlso Not forceRefresh Then
            data = CType(Frame.WizardSession("Temp.ButtonModifiersDataSet"), DataSet)
        Else
            'Iterate thru each modifier in the dictionary and copy it to the datgrid.DataSource
            If WizardMode = WizardUtilities.WizardMode.WizardCopy Then
                data = Concept.GetButtonModifiersWithPricesDataset(SourceModifierGroup.ID)
            Else
                data = Concept.GetButtonModifiersWithPricesDataset(ModifierGroup.ID)
            End If

            ' Storing the set lets later visits reuse it, so ticks survive Back and Next.
            Frame.WizardSession("Temp.ButtonModifiersDataSet") = data
        End If


        ' The dictionary is rebuilt from the Select column on every load, so it matches the ticks
        ' in the data set in use.
        ButtonModifiers = New Dictionary(Of Guid, DataRow)
        For Each modifierRow As DataRow In data.Tables("Modifiers").Rows

            'Add the selected modifiers to the dictionary
            If CBool(modifierRow("Select")) AndAlso Not ButtonModifiers.ContainsKey(modifierRow("ButtonId")) Then
                ButtonModifiers.Add(modifierRow("ButtonId"), modifierRow)
                If Not modifierIds.Contains(New Guid(modifierRow("ButtonId").ToString())) Then
                    modifierIds.Add(New Guid(modifierRow("ButtonId").ToString()))
                End If

            End If
        Next


        'If this is the first time loading the form set the original menus for comparison when remove.
        If Not Frame.WizardSession.ContainsKey("OriginalModifiers") Then
            Frame.WizardSession("OriginalModifiers") = modifierIds
        End If


        'Create the price dataview
        PriceView = New DataView(data.Tables("Prices"), "", "ItemId, ButtonId, PriceTierId", DataViewRowState.CurrentRows)

        'Setup the grid.
        dgvSearchResults.DataSource = New DataView(data.Tables("Modifiers"), "", "ButtonName", DataViewRowState.CurrentRows)
        ' The grid must be editable as a whole for any column to be editable. Every column is
        ' locked here, and only Select is unlocked below.
        dgvSearchResults.ReadOnly = False
        For i As Integer = 0 To dgvSearchResults.Columns.Count - 1
            dgvSearchResults.Columns(i).ReadOnly = True
        Next

        With dgvSearchResults
            .Columns("ButtonId").Visible = False
            .Columns("ModifierGroupButtonId").Visible = False
            .Columns("ButtonType").Visible = False

            .Columns("ButtonName").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns("ButtonName").HeaderText = "Button"
            .Columns("ButtonDescription").HeaderText = "Description"
            .Columns("ButtonTypeName").HeaderText = "Button Type"
            .Columns("ModifierTypeName").HeaderText = "Modifier Type"

            .Columns("ItemName").HeaderText = "Item"
            .Columns("ItemId").Visible = False
            .Columns("MajorCategoryId").Visible = False
            .Columns("MinorCategoryId").Visible = False
            .Columns("ProjectId").Visible = False
            .Columns("ProjectName").HeaderText = "Project"
            .Columns("ItemPrice").HeaderText = "Price"
            .Columns("ItemPrice").DefaultCellStyle.Format = "C2"

            ' This moves the Select column to the last display position.
            .Columns("Select").DisplayIndex = .Columns.Count - 1
            .Columns("Select").ReadOnly = False
            .Columns("Select").SortMode = DataGridViewColumnSortMode.Automatic

        End With


        'Populate the prices for the selected pricetier
        PopulatePrices()

    End Sub

    ''' <summary>
    ''' Filter the datagrid
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ApplyFilter()
        If dgvSearchResults.DataSource IsNot Nothing Then
            ' The search text is passed through GetSQLSafeString before being placed in the LIKE
            ' patterns for the four searchable columns.
            ApplyFilter(String.Format(" (ButtonName LIKE '%{0}%' OR ButtonDescription LIKE '%{0}%' OR ItemName LIKE '%{0}%' OR ProjectName LIKE '%{0}%')  ", StringUtilities.GetSQLSafeString(txtSearchWords.Text)))
        End If
    End Sub

    Private Sub ApplyFilter(ByVal NewFilter As String)
        If dgvSearchResults.DataSource IsNot Nothing Then
            Try
                ' If the filter expression cannot be applied, the exception is swallowed and the
                ' previous filter stays in place.
                CType(dgvSearchResults.DataSource, DataView).RowFilter = NewFilter
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Set the next page
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetNextPage()
        'Always bring up the modifiers page
        NextPage = GetType(ModifierGroupDesignModifierScreen)
    End Sub

    ''' <summary>
    ''' Set the page properties based on the resource file
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPropertiesFromResource()


        Title = "Add buttons to modifier group"
        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format("Managing '{0}'", ModifierGroup.Name)
        Else
            HeaderTitle = String.Format("Adding '{0}'", ModifierGroup.Name)
        End If

        cmdManageButtons.Image = ButtonBlue.Button_Blue_Settings_48x48
        cmdManageButtons.Text = "Manage Buttons"
        cmdManageButtons.Description = "Update button settings such as name, description and color."
    End Sub

    ''' <summary>
    ''' Check if the current ModifierGroup contains the buttonId
    ''' </summary>
    ''' <param name="buttonId"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ModifierGroupContainsButton(buttonId As Guid) As Boolean
        Dim found As Boolean = False
        For Each modifierGroupButton As ModifierGroupButton In ModifierGroup.Modifiers
            If modifierGroupButton.ButtonId = buttonId Then
                found = True
                Exit For
            End If
        Next

        Return found

    End Function

    ''' <summary>
    ''' Populate the prices with the current PriceTierId.
    ''' </summary>
    ''' <remarks>
    ''' If it can't find the selected then it will pick the first priceTier.  
    ''' If it can't find the first priceTier then it will return 0, which probably wouldn't be valid.
    ''' </remarks>
    Private Sub PopulatePrices()

        Dim rows() As DataRowView
        For Each dr As DataRow In CType(dgvSearchResults.DataSource, DataView).Table.Rows


            ' Key values must follow the view's sort order of ItemId, ButtonId, PriceTierId. The
            ' first match is used.
            rows = PriceView.FindRows(New Object() {dr("ItemId").ToString, dr("ButtonId"), CurrentPriceTierId.ToString})
            If rows.Length > 0 Then
                dr("ItemPrice") = rows(0)("ItemPrice")
            Else
                ' If the selected tier has no price, the first tier's price is used. If neither
                ' tier has one, the price is set to 0.
                rows = PriceView.FindRows(New Object() {dr("ItemId").ToString, dr("ButtonId"), FirstPriceTierId.ToString})
                If rows.Length > 0 Then
                    dr("ItemPrice") = rows(0)("ItemPrice")
                Else
                    dr("ItemPrice") = 0.0
                End If
            End If

        Next

        dgvSearchResults.Refresh()
    End Sub

    Private Sub UpdateLabelCounter()
        ' This commits every pending change in the table, including price writes, so all rows are
        ' Unchanged afterwards. Row by row, the table raises no reset, which under Mono would rebuild
        ' the grid's rows in the middle of the cell commit.
        For Each row As DataRow In CType(dgvSearchResults.DataSource, DataView).Table.Select()
            row.AcceptChanges()
        Next
        ' This counts ticked rows, not distinct buttons, so it can differ from the count used by
        ' ValidateForm.
        Dim rows() As DataRow = CType(dgvSearchResults.DataSource, DataView).Table.Select("[Select] = 1")
        If rows.Length > 0 Then
            lblInformation.Text = String.Format("You have selected {0} buttons.", rows.Length)
            m_selected_count = rows.Length
        Else
            lblInformation.Text = "You have selected 0 buttons."
            m_selected_count = 0
        End If

    End Sub

    ''' <summary>
    ''' Validate form
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function ValidateForm() As Boolean

        Dim formIsValid As Boolean = False
        Dim selectedButtonsTable As New Hashtable
        Dim atLeastOneSelected As Boolean = False

        'Loop thru the rows and make sure there is at least on select ( not visible )
        For Each row As DataRow In CType(dgvSearchResults.DataSource, DataView).Table.Rows
            ' Every row of the table is looked at here, whether or not it passes the current
            ' search filter. The limit check below also counts the whole table.
            If CBool(row("Select")) Then
                atLeastOneSelected = True
                Exit For
            End If
        Next


        'Group by button to figure out if there are more than 55 buttons without using DISTINCT
        Dim view As New DataView(CType(dgvSearchResults.DataSource, DataView).Table, "Select = 1", "", DataViewRowState.CurrentRows)
        For Each rowView As DataRowView In view
            If Not selectedButtonsTable.ContainsKey(rowView("ButtonId")) Then
                selectedButtonsTable.Add(rowView("ButtonId"), rowView("ButtonName"))
            End If
        Next

        If Not atLeastOneSelected Then
            lblErrorMessage.Text = "* At least one button must be selected"
        ElseIf selectedButtonsTable.Count > 55 Then
            lblErrorMessage.Text = "* You may only select 55 buttons"
        Else
            lblErrorMessage.Text = String.Empty
        End If

        ' The result depends only on the message text. Any new check must set lblErrorMessage.Text
        ' to a non-empty string to block the page.
        formIsValid = lblErrorMessage.Text.Length = 0
        lblErrorMessage.Visible = Not formIsValid

        Return formIsValid

    End Function

#End Region


End Class
