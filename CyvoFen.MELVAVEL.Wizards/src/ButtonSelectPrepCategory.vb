' A wizard page for choosing a button's default prep category and, per site, an override category.
' Entering the page reads the shared concept, button or screen button, and ButtonProperties from
' the wizard session. It then fills the concept dropdown and the one-row-per-site grid, and picks
' the next page. Choices are written straight back into that shared ButtonProperties: the dropdown
' sets PrepCategory, and each grid edit replaces the site's override entry. Helper grid columns
' (hidden name, padded number, site category name) are recomputed whenever a category changes, and
' they feed the grid's sorting and search filter.
Imports Cyvofen.MELVAVEL.DataObjects
Imports System.Text
Imports WizardUtilities
Imports TorreTo.Shell

Public Class ButtonSelectPrepCategory
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region " Properties "

    ''' <summary>
    ''' Reads the concept shared under "ConceptRef"; gives Nothing until the page is hosted in a
    ''' frame, though most callers below use it without a check.
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            If Me.Frame IsNot Nothing Then
                Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
            Else
                Return Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' The button being edited, from "ButtonRef"; SetNextPage and SetPropertiesFromResources fall
    ''' back to ScreenButton when it is Nothing.
    ''' </summary>
    Private ReadOnly Property Button() As Button
        Get
            If Me.Frame IsNot Nothing Then
                Return Me.Frame.GetSession(Of Button)("ButtonRef")
            Else
                Return Nothing
            End If
        End Get
    End Property

    Private ReadOnly Property ScreenButton() As ScreenButton
        Get
            If Me.Frame IsNot Nothing Then
                Return Me.Frame.GetSession(Of ScreenButton)("ScreenButtonRef")
            Else
                Return Nothing
            End If
        End Get
    End Property


    ''' <summary>
    ''' Unlike the read-only session properties, this one writes back into WizardSession, so later
    ''' pages see the instance replaced in WizardPageEnter.
    ''' </summary>
    Private Property ButtonProperties() As ButtonProperties
        Get
            If Me.Frame IsNot Nothing Then
                Return Me.Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal value As ButtonProperties)
            ' The setter has no frame check, so it needs Frame to be set.
            Me.Frame.WizardSession("ButtonPropertiesRef") = value
        End Set
    End Property

    ''' <summary>
    ''' No Nothing check on Frame, so this is only valid once the page is hosted.
    ''' </summary>
    Private ReadOnly Property WizardMode() As WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardMode)("WizardMode")
        End Get
    End Property

#End Region

#Region " Events "

    Private Sub ButtonSelectPrepCategory_Load(ByVal sender As Object, _
                                              ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ButtonSelectPrepCategory_WizardPageEnter(ByVal sender As Object, _
                                                         ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' The order below matters: the header comes first, then the session ButtonProperties swap,
        ' then the dropdown, then the grid, then the next-page choice, which reads
        ' ButtonProperties.
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        SetPropertiesFromResources()

        ' For a screen button, its own ButtonProperties becomes the shared instance, so every
        ' later read and edit on this page goes to it.
        If ScreenButton IsNot Nothing Then
            ButtonProperties = ScreenButton.ButtonProperties
        End If

        ' With site prep categories on, the grid shows each site's resolved category name instead
        ' of the description, and the two site command buttons appear.
        If Concept.UseSitePrepCategories = True Then
            dgvPrepOverride.Columns("SitePrepCategoryName").Visible = True
            dgvPrepOverride.Columns("SiteDescription").Visible = False
            dgvPrepOverride.Columns("cboPrepCategory").HeaderText = "Concept Prep Category"
            cmdManagePrepCategories.Visible = True
            cmdViewSitePrepCategoryMapping.Visible = True
        Else
            cmdManagePrepCategories.Visible = False
            cmdViewSitePrepCategoryMapping.Visible = False
        End If

        ' The dropdown must be filled before the selection below; setting SelectedIndex fires
        ' cmbPrepCategories_SelectedIndexChanged, which writes ButtonProperties.PrepCategory.
        LoadConceptPrepCategoryDropdown()

        ' ButtonProperties must already be in the session here. The "None" string at index 0 fails
        ' the type test, so only PrepCategory items are compared by ID; if nothing matches, the
        ' cleared list keeps no selection.
        If ButtonProperties.PrepCategory IsNot Nothing Then
            For Each prepCat As Object In cmbPrepCategories.Items
                If prepCat.GetType Is GetType(PrepCategory) AndAlso CType(prepCat.ID, Guid) = ButtonProperties.PrepCategory.ID Then
                    cmbPrepCategories.SelectedIndex = cmbPrepCategories.Items.IndexOf(prepCat)
                    Exit For
                End If
            Next
        Else
            cmbPrepCategories.SelectedIndex = 0
        End If

        ' The grid is built after the default is chosen, because each row's site category name
        ' depends on ButtonProperties.PrepCategory.
        LoadData()

        cmbSiteGroup.Items.Clear()
        ' Index 0 is the "show all" entry, which cmbSiteGroup_SelectedIndexChanged maps to an
        ' empty filter; the SiteGroup objects follow it.
        cmbSiteGroup.Items.Add("Show all site group(s)")

        If Concept.Groups.Count > 0 Then cmbSiteGroup.Items.AddRange(Concept.Groups.ToArray)
        cmbSiteGroup.SelectedIndex = 0

        lblErrorMessage.Visible = False

        ' The default is locked only when the concept asks for it and the wizard is not adding; in
        ' add mode it stays editable.
        If Not Me.WizardMode = WizardUtilities.WizardMode.WizardAdd Then
            If Concept.LockDefaultPrepCategory Then
                cmbPrepCategories.Enabled = False
            End If
        End If

        SetNextPage()
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Index 0 is the "None" entry from LoadConceptPrepCategoryDropdown, and -1 is no selection;
    ''' both clear the default.
    ''' </summary>
    Private Sub cmbPrepCategories_SelectedIndexChanged(ByVal sender As Object, _
                                                       ByVal e As System.EventArgs) Handles cmbPrepCategories.SelectedIndexChanged

        'Set default prep category
        If cmbPrepCategories.SelectedIndex = 0 Or cmbPrepCategories.SelectedIndex = -1 Then
            Me.ButtonProperties.PrepCategory = Nothing
        Else
            Me.ButtonProperties.PrepCategory = CType(cmbPrepCategories.SelectedItem, PrepCategory)
        End If

        'Update prep category drop downs for site prep categories, if setting is on
        If Concept.UseSitePrepCategories = True Then
            ' Each row's shown site name is recomputed from the new default and the row's own
            ' combo choice. Here the text from site.GetPrepCategoryName is stored whole, without
            ' the dash split done in LoadData and the combo handler.
            For Each row In dgvPrepOverride.Rows
                Dim prepCategoryId As Guid = Guid.Empty
                If Me.ButtonProperties.PrepCategory IsNot Nothing Then
                    prepCategoryId = Me.ButtonProperties.PrepCategory.ID
                End If

                Dim site As Site = Concept.Sites.Item(row.Cells("SiteName").Value)
                ' The combo cell holds a NumberName text, turned back into a Guid here; the
                ' default item gives Guid.Empty.
                Dim sitePrepCategoryGuid As Guid = GetPrepCategoryId(row.Cells("cboPrepCategory").Value)
                Dim selectedSitePrepCategoryWithoutDefault As String = site.GetPrepCategoryName(prepCategoryId, sitePrepCategoryGuid)
                row.Cells("SitePrepCategoryName").Value = selectedSitePrepCategoryWithoutDefault
            Next
        End If
    End Sub

    Private Sub lnkHelpLink_LinkClicked(ByVal sender As System.Object, _
                                        ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelpLink.LinkClicked

        ' Shows the dialog whose title and text SetPropertiesFromResources filled on page entry.
        Me.Frame.HelpDialog.Show()

    End Sub

    Private Sub dgvPrepOverride_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPrepOverride.CellValueChanged
        ' RowIndex -1 is the header row, which has no site.
        If e.RowIndex > -1 Then
            Dim site As Site = Concept.Sites.Item(dgvPrepOverride.Rows(e.RowIndex).Cells("SiteName").Value)
            Dim prepCategoryId As Guid = GetPrepCategoryId(dgvPrepOverride.Rows(e.RowIndex).Cells("cboPrepCategory").Value)
            Dim updatingExistingPrepCategoryOverride As Boolean = False

            ' At most one override per site is kept: the site's existing entry is removed before a
            ' fresh one is added.
            If ButtonProperties.PrepCategoryOverride IsNot Nothing And _
                    ButtonProperties.PrepCategoryOverride.Count > 0 Then
                For Each prepCategoryOverride In ButtonProperties.PrepCategoryOverride
                    If prepCategoryOverride.SiteId = site.Id Then
                        updatingExistingPrepCategoryOverride = True
                        ButtonProperties.PrepCategoryOverride.Remove(prepCategoryOverride, True)
                        ' The loop stops right after Remove, so enumeration never continues over
                        ' the changed collection.
                        Exit For
                    End If
                Next
            End If

            ' The new entry carries the combo's current choice; picking the default item stores
            ' Guid.Empty for the site.
            ButtonProperties.PrepCategoryOverride.Add(AddToPrepCategoryOverride(site.Id, prepCategoryId))
        End If
    End Sub

    Private Sub dgvPrepOverride_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvPrepOverride.ColumnHeaderMouseClick
        ' Clicking the same header twice toggles ascending to descending; any other click sorts
        ' ascending and clears the previous column's glyph.
        Dim newColumn As DataGridViewColumn = dgvPrepOverride.Columns(e.ColumnIndex)
        Dim sortDirection As ComponentModel.ListSortDirection
        Dim oldSortColumn As DataGridViewColumn = dgvPrepOverride.SortedColumn
        Dim categoryNumberColumn As DataGridViewColumn = dgvPrepOverride.Columns("PrepCategoryHidden")

        'Set sort direction
        If oldSortColumn IsNot Nothing Then
            'If clicking the prep category column
            If e.ColumnIndex = dgvPrepOverride.Columns("cboPrepCategory").Index Then
                'If the last sort was the hidden prep category column ascending then sort descending, else sort ascending
                If oldSortColumn Is dgvPrepOverride.Columns("PrepCategoryHidden") AndAlso dgvPrepOverride.SortOrder = SortOrder.Ascending Then
                    sortDirection = ComponentModel.ListSortDirection.Descending
                Else
                    sortDirection = ComponentModel.ListSortDirection.Ascending
                    oldSortColumn.HeaderCell.SortGlyphDirection = SortOrder.None
                End If
            Else
                'If the last click was the clicked column sorting ascending then sort descending, else sort ascending
                If oldSortColumn Is newColumn AndAlso dgvPrepOverride.SortOrder = SortOrder.Ascending Then
                    sortDirection = ComponentModel.ListSortDirection.Descending
                Else
                    sortDirection = ComponentModel.ListSortDirection.Ascending
                    oldSortColumn.HeaderCell.SortGlyphDirection = SortOrder.None
                End If
                ' Sorting any other column takes the glyph off the combo header, which may have
                ' been showing one for the hidden column's sort.
                dgvPrepOverride.Columns("cboPrepCategory").HeaderCell.SortGlyphDirection = SortOrder.None
            End If
        Else
            sortDirection = ComponentModel.ListSortDirection.Ascending
        End If

        'Sort grid
        If e.ColumnIndex = dgvPrepOverride.Columns("cboPrepCategory").Index Then
            ' The combo column holds "number - name" texts, so its header sorts the hidden column
            ' instead, which holds the name text after the dash.
            dgvPrepOverride.Sort(categoryNumberColumn, sortDirection)
        Else
            dgvPrepOverride.Sort(newColumn, sortDirection)
        End If

        'Set glyph
        If sortDirection = ComponentModel.ListSortDirection.Ascending Then
            newColumn.HeaderCell.SortGlyphDirection = SortOrder.Ascending
        Else
            newColumn.HeaderCell.SortGlyphDirection = SortOrder.Descending
        End If

    End Sub

    ''' <summary>
    ''' The grid reuses its editing control, so the handler is removed before it is added; this
    ''' keeps exactly one handler however often editing starts. The cast needs the editing control
    ''' to be a ComboBox.
    ''' </summary>
    Private Sub dgvPrepOverride_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvPrepOverride.EditingControlShowing
        If Concept.UseSitePrepCategories = True Then
            Dim comboBox As ComboBox = CType(e.Control, ComboBox)
            RemoveHandler comboBox.SelectedIndexChanged, AddressOf ComboBox_SelectedIndexChanged
            AddHandler comboBox.SelectedIndexChanged, AddressOf ComboBox_SelectedIndexChanged
        End If
    End Sub

    ''' <summary>
    ''' Runs while the user is still picking in the combo, before the cell commits. It refreshes the
    ''' same helper columns LoadData fills, for the current row only.
    ''' </summary>
    Private Sub ComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Update the PrepCategoryHidden text
        Dim comboBox As ComboBox
        Dim siteCategoryName As String
        Dim prepCategoryId As Guid = Guid.Empty
        If Me.ButtonProperties.PrepCategory IsNot Nothing Then
            prepCategoryId = Me.ButtonProperties.PrepCategory.ID
        End If

        Dim site As Site = Concept.Sites.Item(dgvPrepOverride.Rows(dgvPrepOverride.CurrentCell.RowIndex).Cells("SiteName").Value)
        Dim sitePrepCategoryGuid As Guid = GetPrepCategoryId(sender.SelectedItem)
        siteCategoryName = site.GetPrepCategoryName(prepCategoryId, sitePrepCategoryGuid)
        comboBox = CType(sender, ComboBox)
        Dim categoryNumberAndDescription As String = comboBox.Text

        ' Keeps the text after "- " for sorting, e.g. "12 - Grill": IndexOf gives 3, and the
        ' 1-based Mid from 6 gives "Grill".
        dgvPrepOverride.Rows(dgvPrepOverride.CurrentCell.RowIndex).Cells("PrepCategoryHidden").Value = Mid(categoryNumberAndDescription, categoryNumberAndDescription.IndexOf("-") + 3)

        ' A name with a dash is split into name and zero-padded number, e.g. "12 - Grill" gives
        ' "Grill" and Mid(s,1,2)="12" padded to "012". Without a dash, the whole name is kept and
        ' the number is cleared.
        If siteCategoryName.Contains("-") Then
            dgvPrepOverride.Rows(dgvPrepOverride.CurrentCell.RowIndex).Cells("SitePrepCategoryName").Value = Mid(siteCategoryName, siteCategoryName.IndexOf("-") + 3)
            dgvPrepOverride.Rows(dgvPrepOverride.CurrentCell.RowIndex).Cells("CategoryNumber").Value = Mid(siteCategoryName, 1, siteCategoryName.IndexOf("-") - 1).PadLeft(3, "0")
        Else
            dgvPrepOverride.Rows(dgvPrepOverride.CurrentCell.RowIndex).Cells("SitePrepCategoryName").Value = siteCategoryName
            dgvPrepOverride.Rows(dgvPrepOverride.CurrentCell.RowIndex).Cells("CategoryNumber").Value = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Relabels both command buttons with the selected row's site, so the user can see which site a
    ''' click will open.
    ''' </summary>
    Private Sub dgvPrepOverride_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPrepOverride.SelectionChanged
        If dgvPrepOverride.CurrentCell IsNot Nothing Then
            Dim site As Site = Concept.Sites.Item(dgvPrepOverride.Rows(dgvPrepOverride.CurrentCell.RowIndex).Cells("SiteName").Value)
            cmdManagePrepCategories.Text = "Manage Site Prep Categories For:"
            cmdManagePrepCategories.Description = String.Format("{0}", site.Name)
            cmdManagePrepCategories.Image = Resources.Sites.Images.sites_add_48x48
            cmdViewSitePrepCategoryMapping.Text = "View Prep Category Mapping For:"
            cmdViewSitePrepCategoryMapping.Description = String.Format("{0}", site.Name)
        End If
    End Sub

    ''' <summary>
    ''' With no current cell there is no site to manage, so the button text turns into a prompt
    ''' instead.
    ''' </summary>
    Private Sub cmdManagePrepCategories_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdManagePrepCategories.Click
        If dgvPrepOverride.CurrentCell IsNot Nothing Then
            Dim site As Site = Concept.Sites.Item(dgvPrepOverride.Rows(dgvPrepOverride.CurrentCell.RowIndex).Cells("SiteName").Value)
            If site IsNot Nothing Then
                Using wiz As New TorreTo.Shell.Wizard.AeroWizard()
                    With wiz
                        .Title = "Manage Site Prep Categories"
                        .HeaderImage = Resources.ButtonBlue.Button_Blue_48x48

                        ' The nested wizard gets its own session: the same concept and site
                        ' objects, plus a flag that opens SiteEnterPrepCategories in manage mode.
                        .Frame.WizardSession.Add("ConceptRef", Concept)
                        .Frame.WizardSession.Add("SiteRef", site)
                        .Frame.WizardSession("ManagePrepCategories") = True
                        .Frame.Go(GetType(SiteEnterPrepCategories))

                        If .ShowDialog(Me.ParentForm) = DialogResult.OK Then
                            'Reload the categories in case of changes
                            Concept.LoadSites(False)
                        End If
                    End With
                End Using
            End If
        Else
            cmdManagePrepCategories.Text = "Please click on a site in the list."
            cmdManagePrepCategories.Image = Resources.Sites.Images.sites_locked_48x48
        End If
    End Sub

    ''' <summary>
    ''' Same flow as managing, but the dialog result is ignored and nothing is reloaded afterwards.
    ''' </summary>
    Private Sub cmdViewSitePrepCategoryMapping_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewSitePrepCategoryMapping.Click
        If dgvPrepOverride.CurrentCell IsNot Nothing Then
            Dim site As Site = Concept.Sites.Item(dgvPrepOverride.Rows(dgvPrepOverride.CurrentCell.RowIndex).Cells("SiteName").Value)
            If site IsNot Nothing Then
                Using wiz As New TorreTo.Shell.Wizard.AeroWizard()
                    With wiz
                        .Title = "Site Prep Category Mapping"
                        .HeaderImage = Resources.Sites.Images.Site_24x24

                        .Frame.WizardSession.Add("ConceptRef", Concept)
                        .Frame.WizardSession.Add("SiteRef", site)
                        .Frame.Go(GetType(ViewSitePrepCategoryMapping))
                        .ShowDialog(Me.ParentForm)
                    End With
                End Using
            End If
        Else
            cmdViewSitePrepCategoryMapping.Text = "Please click on a site in the list."
        End If
    End Sub

    ''' <summary>
    ''' Splits the grid's width into two panels with an 18-pixel gap, e.g. a 618-wide grid gives two
    ''' 300-wide panels, the second starting at 318.
    ''' </summary>
    Private Sub ButtonSelectPrepCategory_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.pnlManagePrepCategories.Width = (dgvPrepOverride.Width - 18) / 2
        Me.pnlViewSitePrepCategoryMapping.Width = Me.pnlManagePrepCategories.Width
        Me.pnlManagePrepCategories.Left = 0
        Me.pnlViewSitePrepCategoryMapping.Left = pnlManagePrepCategories.Width + 18
    End Sub

#Region " Delegates & methods "

    ''' <summary>
    ''' Builds the override combo's items, then one grid row per concept site, then fills the hidden
    ''' sort text, and finally sorts by site name.
    ''' </summary>
    Private Sub LoadData()
        Dim defaultPrepCategory As New PrepCategory
        defaultPrepCategory.Name = "Use Default Prep Category"
        defaultPrepCategory.ID = Guid.Empty

        With cboPrepCategory
            .Items.Clear()
            ' The Guid.Empty item stands for using the default, so a row whose stored Guid is
            ' empty shows this item. Mono's combo shows and commits an item's text, parsed by the
            ' held value's converter, so the items and cells hold the NumberName texts.
            .Items.Add(defaultPrepCategory.NumberName)
            .Items.AddRange((From p As PrepCategory In Concept.PrepCategories Select p.NumberName).ToArray)
            .DisplayMember = "NumberName"
            .ValueMember = "Id"
        End With
        ' From here on only the default's NumberName text is used, as Items(0).
        defaultPrepCategory = Nothing

        Dim hiddenCategoryName As String
        Dim categoryNumberText As String
        Dim prepCategoryId As Guid
        Dim sitePrepCategoryGuid As Guid
        Dim siteCategoryName As String

        dgvPrepOverride.Rows.Clear()
        For Each site As Site In Concept.Sites
            prepCategoryId = Guid.Empty
            ' The default category's ID is the same for every site; it is reread on each pass and
            ' is Guid.Empty when no default is set.
            If Me.ButtonProperties.PrepCategory IsNot Nothing Then
                prepCategoryId = Me.ButtonProperties.PrepCategory.ID
            End If

            ' The site's override Guid as ButtonProperties stores it; the name lookup below
            ' resolves it against the default.
            sitePrepCategoryGuid = ButtonProperties.GetSitePrepCategory(site)
            siteCategoryName = site.GetPrepCategoryName(prepCategoryId, sitePrepCategoryGuid)

            If siteCategoryName.Contains("-") Then
                ' The same split as in the combo handler: "12 - Grill" gives the number "012" and
                ' the name "Grill".
                categoryNumberText = Mid(siteCategoryName, 1, siteCategoryName.IndexOf("-") - 1).PadLeft(3, "0")
                siteCategoryName = Mid(siteCategoryName, siteCategoryName.IndexOf("-") + 3)
            Else
                categoryNumberText = Nothing
            End If

            ' Values go in designer column order: number, name, description, group ids, group
            ' names, cboPrepCategory, PrepCategoryHidden, CategoryNumber, SitePrepCategoryName.
            ' PrepCategoryHidden holds the Guid only until the next loop replaces it with text.
            ' The row holds its values before it is added, as the grid's handlers of its adding
            ' (Mono makes it the current cell then) read its site name.
            Dim siteRow As New DataGridViewRow
            ' The optional ?. makes a Guid with no matching concept category, including
            ' Guid.Empty, show the default item.
            siteRow.CreateCells(dgvPrepOverride, site.SiteNumber, site.Name, site.Description, Me.GetSiteGroupIds(site), GetSiteGroupNames(site), If(Concept.PrepCategories.Item(sitePrepCategoryGuid)?.NumberName, cboPrepCategory.Items(0)), sitePrepCategoryGuid, categoryNumberText, siteCategoryName)
            dgvPrepOverride.Rows.Add(siteRow)
        Next

        'Required to set the PrepCategoryHidden Value for each row initially.  Easier to Loop again than track with index.
        For Each row As DataGridViewRow In dgvPrepOverride.Rows
            ' FormattedValue is the NumberName text the cell holds.
            hiddenCategoryName = row.Cells("cboPrepCategory").FormattedValue
            ' "12 - Grill" gives "Grill"; this replaces the Guid stored in PrepCategoryHidden
            ' during the row build.
            hiddenCategoryName = Mid(hiddenCategoryName, hiddenCategoryName.IndexOf("-") + 3)
            row.Cells("PrepCategoryHidden").Value = hiddenCategoryName
        Next

        ' Starting ascending on SiteName with its glyph means the first click on that header sorts
        ' it descending.
        dgvPrepOverride.Sort(dgvPrepOverride.Columns("SiteName"), System.ComponentModel.ListSortDirection.Ascending)
        dgvPrepOverride.Columns("SiteName").HeaderCell.SortGlyphDirection = SortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Categories are reloaded from the concept each time the page is entered. "None" sits at index
    ''' 0, which the selection handler and WizardPageEnter rely on, and the categories that follow
    ''' are ordered by Number.
    ''' </summary>
    Private Sub LoadConceptPrepCategoryDropdown()
        Concept.LoadPrepCategories()
        cmbPrepCategories.Items.Clear()
        cmbPrepCategories.Items.Add("None")
        cmbPrepCategories.Items.AddRange((From p As PrepCategory In Concept.PrepCategories Order By p.Number).ToArray())
        cmbPrepCategories.ValueMember = "ID"
        cmbPrepCategories.DisplayMember = "NumberName"

    End Sub

    ''' <summary>
    ''' Joins the group IDs with ", " and then removes only the last comma, e.g. "a, b, " becomes
    ''' "a, b " with its trailing space; a site with no groups gives an empty string.
    ''' </summary>
    Private Function GetSiteGroupIds(ByVal Site As Site) As String
        Dim result As New StringBuilder
        For Each grp In Site.Groups
            result.Append(grp.ID.ToString).Append(", ")
        Next

        If result.Length > 0 Then
            Return result.Remove(result.Length - 2, 1).ToString
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Same joining as GetSiteGroupIds, over group names; the result fills the SiteGroupName column
    ''' that ApplyFilter searches.
    ''' </summary>
    Private Function GetSiteGroupNames(ByVal Site As Site) As String
        Dim result As New StringBuilder
        For Each grp In Site.Groups
            result.Append(grp.Name).Append(", ")
        Next

        If result.Length > 0 Then
            Return result.Remove(result.Length - 2, 1).ToString
        Else
            Return String.Empty
        End If
    End Function

    Private Sub SetPropertiesFromResources()
        Me.Title = "Set the prep category"

        ' In modify mode with existing buttons, the header names the Button, or the ScreenButton
        ' when there is no Button; every other case shows "Adding" with Button.Name.
        If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            If Concept.Buttons.Count > 0 Then
                If Button IsNot Nothing Then
                    Me.HeaderTitle = String.Format("Managing '{0}'", Button.Name)
                Else
                    Me.HeaderTitle = String.Format("Managing '{0}'", ScreenButton.Name)
                End If
            Else
                Me.HeaderTitle = String.Format("Adding '{0}'", Button.Name)
            End If
        Else
            Me.HeaderTitle = String.Format("Adding '{0}'", Button.Name)
        End If

        cmdManagePrepCategories.Image = Resources.Sites.Images.sites_add_48x48
        cmdViewSitePrepCategoryMapping.Image = Resources.Sites.Images.sites_settings_48x48

        lnkHelpLink.Text = Resources.Generic.Text.HelpLinkText_WhatShouldIDo
        Me.Frame.HelpDialog.Title = lnkHelpLink.Text
        Me.Frame.HelpDialog.HelpText = Resources.Buttons.Text.ButtonSelectPrepCategory_HelpText

    End Sub

    Private Sub txtSearchWords_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchWords.TextChanged
        ' ApplyFilter recomputes every row's visibility from scratch, so a search replaces a
        ' site-group filter, and the other way round.
        ApplyFilter(sender.Text)
    End Sub

    Private Sub cmbSiteGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSiteGroup.SelectedIndexChanged
        If sender.SelectedItem IsNot Nothing Then
            If sender.SelectedIndex > 0 Then
                ' The chosen group's ID is the filter text, and it matches the comma-joined IDs in
                ' the SiteGroupNumber column by substring.
                ApplyFilter(CType(sender.SelectedItem, SiteGroup).ID.ToString)
            Else
                ApplyFilter(String.Empty)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Matching is a case-insensitive substring test on the site name, description, group IDs and
    ''' group names; an empty filter shows every row.
    ''' </summary>
    Private Sub ApplyFilter(ByVal newFilter As String)

        'Set visiblity of rows based on search
        If newFilter.Length > 0 Then
            For Each row As System.Windows.Forms.DataGridViewRow In dgvPrepOverride.Rows
                If Convert.ToString(row.Cells("SiteName").Value).ToLower.Contains(newFilter.ToLower) _
                OrElse Convert.ToString(row.Cells("SiteDescription").Value).ToLower.Contains(newFilter.ToLower) _
                OrElse Convert.ToString(row.Cells("SiteGroupNumber").Value).ToLower.Contains(newFilter.ToLower) _
                OrElse Convert.ToString(row.Cells("SiteGroupName").Value).ToLower.Contains(newFilter.ToLower) Then
                    row.Visible = True
                Else
                    row.Visible = False
                End If
            Next
        Else
            For Each row As System.Windows.Forms.DataGridViewRow In dgvPrepOverride.Rows
                row.Visible = True
            Next
        End If

    End Sub

    ''' <summary>
    ''' With prep sequences, most routes go to ButtonSelectPrepSequence; without them, a screen
    ''' button goes to advanced options and a button goes by its type. For example, a Coupon button
    ''' goes to ButtonModifierSelectAction when sequences exist and to CouponSaveExit when they
    ''' don't.
    ''' </summary>
    Private Sub SetNextPage()

        If Concept.PrepSequences.Count > 0 Then
            If Button IsNot Nothing Then 'valid tests a button
                Select Case Button.ButtonType
                    Case Button.ButtonTypes.Coupon
                        Me.NextPage = GetType(ButtonModifierSelectAction)
                    Case Button.ButtonTypes.PrintFunction
                        ' A print-function button set up as a project button goes to project
                        ' selection instead of prep sequence.
                        If ButtonProperties.FunctionType = ButtonProperties.FunctionTypes.SetProjectButton Then
                            Me.NextPage = GetType(ButtonSelectProject)
                        Else
                            Me.NextPage = GetType(ButtonSelectPrepSequence)
                        End If
                    Case Else
                        Me.NextPage = GetType(ButtonSelectPrepSequence)
                End Select
            ElseIf ScreenButton IsNot Nothing Then
                If ScreenButton.Button.ButtonType = Button.ButtonTypes.CouponActivation Then
                    Me.NextPage = GetType(CouponSaveExit)
                Else
                    Me.NextPage = GetType(ButtonSelectPrepSequence)
                End If
            Else
                Me.NextPage = GetType(ButtonSelectPrepSequence)
            End If
        Else
            ' With no Button, the screen button's own Button and properties are used, and its
            ' ButtonProperties is put back into the session.
            Dim TheButton As Button = Button
            If TheButton Is Nothing And ScreenButton IsNot Nothing Then
                TheButton = ScreenButton.Button
                Me.Frame.WizardSession("ButtonPropertiesRef") = Me.Frame.GetSession(Of ScreenButton)("ScreenButtonRef").ButtonProperties
            End If

            If ScreenButton IsNot Nothing Then  'valid tests a screenbutton
                Me.NextPage = GetType(ButtonSelectAdvancedOptions)
            Else
                Select Case TheButton.ButtonType
                    Case Button.ButtonTypes.Menu, Button.ButtonTypes.Group
                        Me.NextPage = GetType(ButtonModifierSelectAction)
                    Case Button.ButtonTypes.Coupon
                        Me.NextPage = GetType(CouponSaveExit)
                    Case Button.ButtonTypes.Modifier, Button.ButtonTypes.PrintFunction
                        Me.NextPage = GetType(ButtonSelectProject)
                    Case Else
                        Me.NextPage = GetType(ButtonSaveExit)
                End Select
            End If
        End If

    End Sub

    ''' <summary>The ID of the concept category whose NumberName a combo cell holds; Guid.Empty for the default.</summary>
    Private Function GetPrepCategoryId(ByVal numberName As Object) As Guid
        ' Matches the text against each concept category's NumberName, so an unmatched text, such
        ' as the default item's, gives Guid.Empty.
        Return If(Concept.PrepCategories.Find(Function(p) p.NumberName = CStr(numberName))?.ID, Guid.Empty)
    End Function

    ''' <summary>
    ''' Builds a fresh override row tied to the current ButtonProperties' ID and flags it IsUpdated;
    ''' dgvPrepOverride_CellValueChanged adds it after removing any entry for the same site.
    ''' </summary>
    Private Function AddToPrepCategoryOverride(ByVal SiteId As Guid, ByVal PrepCategoryId As Guid) As ButtonPropertiesPrepCategoryOverride
        Dim result As New Cyvofen.MELVAVEL.DataObjects.ButtonPropertiesPrepCategoryOverride
        result.SiteId = SiteId
        result.PrepCategoryId = PrepCategoryId
        result.ButtonPropertyId = Me.ButtonProperties.ID
        result.IsUpdated = True

        Return result
    End Function

#End Region

#End Region

End Class
