' Wizard page that maps each concept prep category to one site prep category, reading the concept,
' the site and a mode flag from the wizard frame's session. On entering the page, the site
' category dropdown is filled before the grid. The grid gets one row per concept category, plus a
' hidden text column used for sorting. Edits in the combo column create, change or remove entries
' directly in the site's mapping list, while a handler on the editing combo keeps the hidden sort
' column in step. Validation compares the distinct mapped site categories with the site's
' categories and lists the unmapped ones by name.
Imports Cyvofen.MELVAVEL.DataObjects
Imports System.ComponentModel
Imports System.ComponentModel.TypeConverter
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data
Imports System.Text

Public Class SiteMapPrepCategories

#Region "Properties"

    ''' <summary>
    ''' Each session-backed property returns Nothing (or False for the flag) while the page has no
    ''' frame.
    ''' </summary>
    Private ReadOnly Property Concept As Concept
        Get
            If Frame IsNot Nothing Then
                Return Frame.GetSession(Of Concept)("ConceptRef")
            Else
                Return Nothing
            End If
        End Get
    End Property

    Private ReadOnly Property Site As Site
        Get
            If Frame IsNot Nothing Then
                Return Frame.GetSession(Of Site)("SiteRef")
            Else
                Return Nothing
            End If
        End Get
    End Property

    Private ReadOnly Property ManagePrepCategories As Boolean
        Get
            If Frame IsNot Nothing Then
                Return Frame.GetSession(Of Boolean)("ManagePrepCategories")
            Else
                Return False
            End If
        End Get
    End Property

#End Region

#Region "Events"

    Private Sub SiteMapPrepCategories_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dock = DockStyle.Fill
        MustValidateForm = True

        ' When only prep categories are being managed, the wizard goes straight to the
        ' save-and-exit page; otherwise it continues to the related-objects page.
        If ManagePrepCategories Then
            NextPage = GetType(SiteSaveExit)
        Else
            NextPage = GetType(SiteEnterRelatedObjects)
        End If
    End Sub


    Private Sub SiteMapPrepCategories_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()

        ' The combo column's items are filled first, so the names written into the grid rows
        ' already match an item.
        LoadSitePrepCategoryDropdown()
        LoadPrepCategoryGrid()

        lblErrorMessage.Visible = False
    End Sub

    Private Sub dgvPrepCategories_CellValueChanged(ByVal sender As System.Object, ByVal e As DataGridViewCellEventArgs) Handles dgvPrepCategories.CellValueChanged
        ' Header cells report RowIndex -1 and are ignored.
        If e.RowIndex > -1 Then

            ' An empty combo cell leaves the mapping list untouched.
            If dgvPrepCategories.Rows(e.RowIndex).Cells("cmbSitePrepCategories").Value IsNot Nothing Then

                Dim prepCategory As PrepCategory = Concept.PrepCategories.Item(dgvPrepCategories.Rows(e.RowIndex).Cells("PrepCategoryId").Value)
                ' A lookup that yields Nothing counts below as "unset".
                Dim sitePrepCategory As SitePrepCategory = Site.PrepCategories.Item(dgvPrepCategories.Rows(e.RowIndex).Cells("cmbSitePrepCategories").Value)
                Dim mapping As PrepCategoryMapping

                'Determine whether mapping exists and then update as needed, otherwise add new mapping
                If Site.PrepCategoryMapping.Any(Function(x) x.PrepCategoryID = prepCategory.ID) Then

                    ' Only the first mapping for this concept category is updated or removed; any
                    ' later ones remain.
                    mapping = Site.PrepCategoryMapping.FirstOrDefault(Function(x) x.PrepCategoryID = prepCategory.ID)

                    If sitePrepCategory IsNot Nothing Then
                        mapping.SitePrepCategoryID = sitePrepCategory.ID
                    Else
                        'Remove Mapping if Site Prep Category is not set
                        Site.PrepCategoryMapping.Remove(mapping)
                    End If
                Else
                    ' A mapping is created only for a real selection, so choosing nothing on an
                    ' unmapped row adds no entry.
                    If sitePrepCategory IsNot Nothing Then
                        mapping = New PrepCategoryMapping

                        mapping.SiteID = Site.ID
                        mapping.PrepCategoryID = prepCategory.ID
                        mapping.SitePrepCategoryID = sitePrepCategory.ID

                        Site.PrepCategoryMapping.Add(mapping)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handling the event, even with an empty body, keeps the grid from showing its default error
    ''' dialog for cell data errors.
    ''' </summary>
    Private Sub dgvPrepCategories_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles dgvPrepCategories.DataError

    End Sub

    Private Sub dgvPrepCategories_ColumnHeaderMouseClick(ByVal sender As System.Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvPrepCategories.ColumnHeaderMouseClick

        Dim newColumn As DataGridViewColumn = dgvPrepCategories.Columns(e.ColumnIndex)
        Dim oldColumn As DataGridViewColumn = dgvPrepCategories.SortedColumn
        ' Clicks on the combo header never sort the combo column itself; they sort this hidden
        ' column, which holds the shown names with any number prefix stripped.
        Dim hiddenColumn As DataGridViewColumn = dgvPrepCategories.Columns("SitePrepCategoriesHidden")
        Dim direction As ListSortDirection

        ' If oldColumn is null, then the DataGridView is not sorted.
        If oldColumn IsNot Nothing Then

            ' Sort the same column again, reversing the SortOrder.
            If e.ColumnIndex = dgvPrepCategories.Columns("cmbSitePrepCategories").Index Then
                ' Because the hidden column is what was actually sorted, a repeat click on the
                ' combo header is detected by comparing against it. For example, if the hidden
                ' column is sorted ascending, clicking the combo header gives descending.
                If oldColumn Is dgvPrepCategories.Columns("SitePrepCategoriesHidden") AndAlso dgvPrepCategories.SortOrder = SortOrder.Ascending Then
                    direction = ListSortDirection.Descending
                Else
                    ' Sort a new column and remove the old SortGlyph.
                    direction = ListSortDirection.Ascending
                    oldColumn.HeaderCell.SortGlyphDirection = SortOrder.None
                End If
            Else
                If oldColumn Is newColumn AndAlso dgvPrepCategories.SortOrder = SortOrder.Ascending Then
                    direction = ListSortDirection.Descending
                Else
                    ' Sort a new column and remove the old SortGlyph.
                    direction = ListSortDirection.Ascending
                    oldColumn.HeaderCell.SortGlyphDirection = SortOrder.None
                End If

                ' A sort on the hidden column shows its glyph on the combo header, so that glyph
                ' is cleared here when another column takes over.
                dgvPrepCategories.Columns("cmbSitePrepCategories").HeaderCell.SortGlyphDirection = SortOrder.None
            End If
        Else
            ' The grid is sorted by name on every page entry, so this branch runs only when no
            ' sort has been applied since then.
            direction = ListSortDirection.Ascending
        End If

        ' Sort the selected column.
        If e.ColumnIndex = dgvPrepCategories.Columns("cmbSitePrepCategories").Index Then
            dgvPrepCategories.Sort(hiddenColumn, direction)
        Else
            dgvPrepCategories.Sort(newColumn, direction)
        End If

        ' The glyph goes on the clicked header, even when the hidden column did the sorting.
        If direction = ListSortDirection.Ascending Then
            newColumn.HeaderCell.SortGlyphDirection = SortOrder.Ascending
        Else
            newColumn.HeaderCell.SortGlyphDirection = SortOrder.Descending
        End If

    End Sub


    Private Sub dgvPrepCategories_EditingControlShowing(ByVal sender As System.Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dgvPrepCategories.EditingControlShowing
        ' Live selection tracking is hooked only when the concept uses site prep categories.
        If Concept.UseSitePrepCategories Then
            Dim cb As ComboBox = CType(e.Control, ComboBox)
            ' The editing control can be reused between edits, so removing the handler first keeps
            ' it attached only once.
            RemoveHandler cb.SelectedIndexChanged, AddressOf ComboBox_SelectedIndexChanged
            AddHandler cb.SelectedIndexChanged, AddressOf ComboBox_SelectedIndexChanged
        End If
    End Sub

    Private Sub ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim combo As ComboBox = DirectCast(sender, ComboBox)
        Dim comboDescription As String = combo.Text

        If comboDescription.Contains("-") Then
            ' Mid is 1-based while IndexOf is 0-based, so the text starts two characters after the
            ' dash. For "12 - Grill", IndexOf gives 3, Mid starts at 6 and yields "Grill".
            dgvPrepCategories.Rows(dgvPrepCategories.CurrentCell.RowIndex).Cells("SitePrepCategoriesHidden").Value = Mid(comboDescription, comboDescription.IndexOf("-") + 3)
        End If

        If comboDescription = "None" Then
            ' Selecting None clears the hidden value, so unmapped rows group together when sorted.
            dgvPrepCategories.Rows(dgvPrepCategories.CurrentCell.RowIndex).Cells("SitePrepCategoriesHidden").Value = String.Empty
        End If
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

#End Region

#Region "Methods"

    Private Sub LoadPrepCategoryGrid()
        dgvPrepCategories.Rows.Clear()

        For Each prepCategory As PrepCategory In Concept.PrepCategories
            Dim mapping As PrepCategoryMapping

            Dim linkedSiteId As Guid = Guid.Empty

            ' The loop does not stop at a match, so if several mappings share this concept
            ' category, the last one wins. With no match, linkedSiteId stays Guid.Empty.
            For Each mapping In Site.PrepCategoryMapping
                If mapping.PrepCategoryID = prepCategory.ID Then
                    linkedSiteId = mapping.SitePrepCategoryID
                End If
            Next

            ' Values follow the column order Id, Number, Name, combo. Mono's combo shows and commits
            ' an item's text, parsed by the held value's converter, so it holds the mapped name.
            dgvPrepCategories.Rows.Add(prepCategory.ID, prepCategory.Number, prepCategory.Name, Site.PrepCategories.Item(linkedSiteId)?.Name)
        Next

        'Set the hidden column. This will make sort work correctly
        For Each row As DataGridViewRow In dgvPrepCategories.Rows
            ' FormattedValue is read so the hidden column follows the text the combo shows. It is
            ' then trimmed the same way as in the selection handler.
            Dim tempText As String = CStr(row.Cells("cmbSitePrepCategories").FormattedValue)

            If tempText.Contains("-") Then
                tempText = Mid(tempText, tempText.IndexOf("-") + 3)
            End If

            row.Cells("SitePrepCategoriesHidden").Value = tempText
        Next

        ' Column index 2 is Name in the column order noted above, so rows start in name order and
        ' the header-click logic finds a sorted column.
        dgvPrepCategories.Sort(dgvPrepCategories.Columns(2), ListSortDirection.Ascending)
    End Sub

    Private Sub LoadSitePrepCategoryDropdown()
        cmbSitePrepCategories.Items.Clear()
        cmbSitePrepCategories.Items.Add("None")
        ' The items are plain name strings after a leading None entry, ordered by site category
        ' number; the grid cells hold these same names.
        cmbSitePrepCategories.Items.AddRange((From s As SitePrepCategory In Site.PrepCategories Order By s.Number Select s.Name).ToArray)
        cmbSitePrepCategories.ValueMember = "ID"
        cmbSitePrepCategories.DisplayMember = "NumberName"
    End Sub

    Private Sub SetPropertiesFromResources()
        Title = "Set up site prep category mapping"

        lblDescription.Text = "Use this form to map your site prep categories to a concept prep category."
        lnkHelp.Text = Resources.Concept.Text.ConceptEnterPrepCategories_HelpLinkText
        Frame.HelpDialog.Title = lnkHelp.Text
        Frame.HelpDialog.HelpText = Resources.Concept.Text.ConceptEnterPrepCategories_HelpText

        ' The header wording depends on whether the wizard is modifying an existing site or adding
        ' a new one.
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format("Managing '{0}'", Site.Name)
        Else
            HeaderTitle = String.Format("Adding '{0}'", Site.Name)
        End If
    End Sub

#End Region

#Region "Validation"

    Public Overrides Function ValidateForm() As Boolean
        Dim validates As Boolean = True

        Dim sbErrorMsg As New StringBuilder

        ' The label is reset on each attempt so that errors from an earlier attempt do not linger.
        lblErrorMessage.Text = String.Empty

        validates = ValidateAllPrepCategoriesAreMapped(sbErrorMsg)

        lblErrorMessage.Text = sbErrorMsg.ToString
        ' The label shows only when at least one error line was appended.
        lblErrorMessage.Visible = (lblErrorMessage.Text.Length > 0)


        Return validates
    End Function

    Private Function ValidateAllPrepCategoriesAreMapped(ByRef sbError As StringBuilder) As Boolean
        Dim validates As Boolean = False

        ' Distinct IDs are counted because several concept categories may map to the same site
        ' category.
        Dim existingPrepCategoryIDs As List(Of Guid) = (From map In Site.PrepCategoryMapping Select map.SitePrepCategoryID Distinct).ToList()

        ' Example: site categories A, B and C with mappings to A, A and B give two distinct IDs.
        ' The counts differ, so C is reported as unmapped.
        If existingPrepCategoryIDs.Count() <> Site.PrepCategories.Count() Then
            Dim missingPrepCategories As List(Of SitePrepCategory) = (From cat In Site.PrepCategories Where Not existingPrepCategoryIDs.Any(Function(x2) x2 = cat.ID)).ToList()

            ' Missing names are sorted alphabetically and joined with "', '", so the message's own
            ' outer quotes complete a list such as 'X', 'Y'.
            Dim catNames As String = String.Join("', '", (From cat In missingPrepCategories Order By cat.Name Select cat.Name).ToArray())

            sbError.AppendLine(String.Format("* You must map all site prep categories to a concept prep category. Un-mapped prep categories: '{0}'.", catNames))

            Return validates
        End If

        validates = True
        Return validates
    End Function

#End Region

End Class
