' A wizard page where the user picks, per minor category, which of the tax tier's tax levels
' apply. On entering the page it sets the titles and help text, fills the major-category combo,
' builds a session-held DataTable of minor categories with boolean tax columns, and sets the next
' page. The grid shows only the rows of the selected major category. Ticking a cell writes TaxFlag
' back into the TaxTier object, and a header checkbox sets a whole column. m_HeaderCheckBoxClick
' stops per-row header recalculation during that bulk set.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
<System.ComponentModel.ToolboxItem(False)> _
Public Class TaxTierEnterMinorCategoryTaxes
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage
    Private ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    ''' <summary>
    ''' Tier being edited; its MajorCategories and MinorCategories are looked up by category Number,
    ''' and each minor category's Taxes by tax Number.
    ''' </summary>
    Private ReadOnly Property TaxTier() As TaxTier
        Get
            Return Me.Frame.GetSession(Of TaxTier)("TaxTierRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    ''' <summary>
    ''' Getter and setter share one session key, so the table built by LoadData is the one the combo
    ''' filter and grid handlers read back.
    ''' </summary>
    Private Property TaxTable() As DataTable
        Get
            Return Me.Frame.GetSession(Of DataTable)("MinorTaxes.DataTable")
        End Get
        Set(value As DataTable)
            Me.Frame.WizardSession("MinorTaxes.DataTable") = value
        End Set
    End Property

    Private Sub TaxTierEnterMinorCategoryTaxes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' PopulateMajorCombo must run before LoadData so that LoadData has a selected major category
    ''' to filter the grid on.
    ''' </summary>
    Private Sub TaxTierEnterMinorCategoryTaxes_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        SetPropertiesFromResource()
        PopulateMajorCombo()
        LoadData()
        SetNextPage()
    End Sub

    ''' <summary>
    ''' Committing on dirty makes a checkbox click raise CellValueChanged at once, rather than only
    ''' when the cell loses focus.
    ''' </summary>
    Private Sub dgvTaxMinor_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgvTaxMinor.CurrentCellDirtyStateChanged
        dgvTaxMinor.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub dgvTaxType_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTaxMinor.CellValueChanged
        If Not Me.TaxTier Is Nothing AndAlso e.RowIndex <> -1 Then
            ' Columns 4 to 7 hold the tax checkboxes, and column index minus 3 gives the tax
            ' Number: column 4 is tax 1 and column 7 is tax 4. The row's MinorNumber and the
            ' selected major category's Number locate the MinorCategory in the tier.
            If e.ColumnIndex >= Me.dgvTaxMinor.Columns.Item(4).Index AndAlso e.ColumnIndex <= Me.dgvTaxMinor.Columns.Item(7).Index Then
                TaxTier.MajorCategories(DirectCast(cmbMajorCategory.SelectedItem, MajorCategory).Number).MinorCategories(CInt(dgvTaxMinor.Rows(e.RowIndex).Cells("MinorNumber").Value)).Taxes((e.ColumnIndex - 3)).TaxFlag = CBool(dgvTaxMinor.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
            End If

            ' Skipped during a header bulk click; that handler sets every row and would otherwise
            ' recompute the header state once per row.
            If Not m_HeaderCheckBoxClick Then
                Dim colHeader As DataGridViewCheckBoxHeaderCell = DirectCast(Me.dgvTaxMinor.Columns.Item(e.ColumnIndex).HeaderCell, DataGridViewCheckBoxHeaderCell)
                colHeader.UpdateState(dgvTaxMinor, e.ColumnIndex)
            End If
        End If
    End Sub

    Private Sub cmbMajorCategory_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMajorCategory.SelectedIndexChanged
        If cmbMajorCategory.SelectedIndex <> -1 Then
            If TaxTable IsNot Nothing AndAlso TaxTable.Rows.Count > 0 Then
                ' The Guid MajorId column is compared with the selected category's ID written as a
                ' quoted string.
                DirectCast(Me.dgvTaxMinor.DataSource, DataView).RowFilter = String.Format("MajorId = '{0}'", DirectCast(cmbMajorCategory.SelectedItem, MajorCategory).ID)

                ' Visible rows changed, so each tax header's checked state is recomputed. The
                ' handler is removed before it is added so that repeated combo changes leave one
                ' subscription per header.
                For Each ColHeader As DataGridViewColumn In Me.dgvTaxMinor.Columns
                    If ColHeader.Index > 3 Then
                        Dim headerCell As DataGridViewCheckBoxHeaderCell = DirectCast(ColHeader.HeaderCell, DataGridViewCheckBoxHeaderCell)
                        headerCell.UpdateState(dgvTaxMinor, ColHeader.Index)
                        RemoveHandler headerCell.CheckBoxClicked, New DataGridViewCheckBoxHeaderCell.CheckBoxClickedEventHandler(AddressOf dgvCheckBoxHeader_CheckBoxClicked)
                        AddHandler headerCell.CheckBoxClicked, New DataGridViewCheckBoxHeaderCell.CheckBoxClickedEventHandler(AddressOf dgvCheckBoxHeader_CheckBoxClicked)
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub linkHowAreMyItemsAffected_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkHowAreMyItemsAffected.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

    ''' <summary>
    ''' Sets the clicked column in every grid row, which is only the rows of the current filter.
    ''' Each assignment passes through the CellValueChanged handler, which writes the tier's
    ''' TaxFlag.
    ''' </summary>
    Private Sub dgvCheckBoxHeader_CheckBoxClicked(sender As Object, e As DataGridViewCheckBoxHeaderCellEventArgs)
        Dim columnIndex As Integer = DirectCast(sender, DataGridViewCheckBoxHeaderCell).ColumnIndex
        m_HeaderCheckBoxClick = True

        For Each row As DataGridViewRow In dgvTaxMinor.Rows
            row.Cells(columnIndex).Value = e.Checked
        Next

        m_HeaderCheckBoxClick = False
        dgvTaxMinor.RefreshEdit()
    End Sub

    Private Sub LoadData()
        ' Column layout relied on by index elsewhere: 0 MajorId, 1 MinorId, 2 MinorNumber, 3
        ' MinorName, 4 to 7 tax flags, 8 SalesButtonItemType.
        Dim ta As DataTable = New DataTable
        With ta
            .Columns.Add("MajorId", GetType(Guid))
            .Columns.Add("MinorId", GetType(Guid))
            .Columns.Add("MinorNumber", GetType(Integer))
            .Columns.Add("MinorName", GetType(String))
            .Columns.Add("TaxTier1", GetType(Boolean))
            .Columns.Add("TaxTier2", GetType(Boolean))
            .Columns.Add("TaxTier3", GetType(Boolean))
            .Columns.Add("TaxTier4", GetType(Boolean))
            .Columns.Add("SalesButtonItemType", GetType(Integer))

            ' Keying on MinorId lets Rows.Contains skip a minor category that is already in the
            ' table.
            Dim pk(0) As DataColumn
            pk(0) = .Columns.Item(1)
            .PrimaryKey = pk

        End With

        Me.TaxTable = ta

        With TaxTier
            'create defaults
            .CreateDefaultsForNewMajorCategories(Concept.MajorCategories, 0, False, True)

            If .MajorCategories.Count < 1 OrElse Me.TaxTable.Rows.Count < 1 Then
                For Each majorCategory As MajorCategory In Concept.MajorCategories
                    For Each minorCategory As MinorCategory In majorCategory.MinorCategories
                        If Not Me.TaxTable.Rows.Contains(minorCategory.ID) Then
                            ' Only the first four columns are filled here; the tax flags and
                            ' SalesButtonItemType are set in the loop below.
                            Me.TaxTable.Rows.Add(majorCategory.ID, minorCategory.ID, minorCategory.Number, minorCategory.Name)
                        End If
                    Next
                Next

                ' In modify and copy modes, each minor category's Taxes is padded up to
                ' TaxLevels.Count, with numbers continuing after the existing ones. For example,
                ' with 2 existing taxes and 4 levels, taxes 3 and 4 are added with TaxFlag False.
                ' Later passes of the level loop add nothing, because Count then equals
                ' TaxLevels.Count.
                If WizardMode = WizardUtilities.WizardMode.WizardModify OrElse WizardMode = WizardUtilities.WizardMode.WizardCopy Then
                    'Create new copies of the taxes
                    For Each majorCat As MajorCategory In Me.Concept.MajorCategories
                        For Each minorCat As MinorCategory In majorCat.MinorCategories
                            Dim minorNum As Integer = .MajorCategories(majorCat.Number).MinorCategories(minorCat.Number).Taxes.Count + 1
                            For Each tl As TaxLevel In .TaxLevels
                                If .MajorCategories(majorCat.Number).MinorCategories(minorCat.Number).Taxes.Count < .TaxLevels.Count Then
                                    For y As Integer = 1 To .TaxLevels.Count - .MajorCategories(majorCat.Number).MinorCategories(minorCat.Number).Taxes.Count
                                        Dim newTaxes As New MinorCategoryTax

                                        With newTaxes
                                            .TaxTierID = TaxTier.ID
                                            .MinorCategoryID = minorCat.ID
                                            .Number = minorNum
                                            .TaxFlag = False
                                        End With

                                        .MajorCategories(majorCat.Number).MinorCategories(minorCat.Number).Taxes.Add(minorNum, newTaxes)
                                        minorNum += 1
                                    Next
                                End If
                            Next
                        Next
                    Next
                End If

                ' idx follows the row order, which depends on the rows having been added in this
                ' same major/minor enumeration order, one row per minor category.
                Dim idx As Integer = 0
                For Each majorCat As MajorCategory In Concept.MajorCategories
                    For Each minorCat As MinorCategory In majorCat.MinorCategories
                        For i As Integer = 1 To .TaxLevels.Count
                            If .MajorCategories.ContainsKey(majorCat.Number) Then
                                If .MajorCategories(majorCat.Number).MinorCategories.ContainsKey(minorCat.Number) Then
                                    If .MajorCategories(majorCat.Number).MinorCategories(minorCat.Number).Taxes.ContainsKey(i) Then
                                        ' Tax i goes into column i + 3, so tax 1 lands in column
                                        ' 4, matching the minus 3 in the CellValueChanged handler.
                                        Me.TaxTable.Rows(idx).Item(i + 3) = .MajorCategories(majorCat.Number).MinorCategories(minorCat.Number).Taxes.Item(i).TaxFlag
                                        'Display the default sales button type
                                        Me.TaxTable.Rows(idx).Item("SalesButtonItemType") = .MajorCategories(majorCat.Number).MinorCategories(minorCat.Number).SalesButtonItemType
                                    End If
                                End If
                            End If
                        Next

                        idx += 1
                    Next
                Next
            End If

            ' The filter needs a selected major category. PopulateMajorCombo runs first, but if the
            ' concept has no major categories, SelectedItem is Nothing here and the view is unfiltered.
            If cmbMajorCategory.SelectedItem IsNot Nothing Then
                dgvTaxMinor.DataSource = New DataView(TaxTable, String.Format("MajorId = '{0}'", DirectCast(cmbMajorCategory.SelectedItem, MajorCategory).ID), String.Empty, DataViewRowState.CurrentRows)
            Else
                dgvTaxMinor.DataSource = New DataView(TaxTable)
            End If

            Dim iDelta As Integer = 0
            For Each tl As TaxLevel In .TaxLevels
                ' The tax columns are renamed to the level names so the grid headers show them;
                ' code after this point reaches them by index, not by the TaxTier names. The grid
                ' column takes the name too: Mono's grid keeps the columns it made before the rename.
                Me.TaxTable.Columns.Item(iDelta + 4).ColumnName = tl.Name
                Me.dgvTaxMinor.Columns.Item(iDelta + 4).Name = tl.Name
                iDelta += 1
            Next

            For Each ColHeader As DataGridViewColumn In Me.dgvTaxMinor.Columns
                ' Hides columns 0 to 2 and every column past the last tax level. With 2 levels,
                ' columns 6, 7 and 8 are hidden, leaving MinorName and tax columns 4 and 5
                ' visible.
                If ColHeader.Index < 3 Or ColHeader.Index > 3 + .TaxLevels.Count Then
                    ColHeader.Visible = False
                End If

                ' Columns up to MinorName are read-only and grey. Each later column gets a
                ' checkbox header cell wired to the bulk-set handler.
                If ColHeader.Index <= 3 Then
                    ColHeader.ReadOnly = True
                    ColHeader.DefaultCellStyle.BackColor = Color.Gainsboro
                Else

                    Using headerCell As DataGridViewCheckBoxHeaderCell = New DataGridViewCheckBoxHeaderCell(HorizontalAlignment.Left)
                        ColHeader.HeaderCell = headerCell
                        headerCell.UpdateState(dgvTaxMinor, ColHeader.Index)
                        AddHandler headerCell.CheckBoxClicked, New DataGridViewCheckBoxHeaderCell.CheckBoxClickedEventHandler(AddressOf dgvCheckBoxHeader_CheckBoxClicked)
                    End Using
                End If
            Next

            With Me.dgvTaxMinor
                .Columns.Item("MinorName").HeaderText = "Name"
                .Columns.Item("MinorName").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                ' Hidden here as well, because the index rule above only hides it when there are
                ' fewer than five tax levels.
                .Columns.Item("SalesButtonItemType").Visible = False
            End With
        End With
    End Sub

    Private Sub PopulateMajorCombo()
        ' The combo is filled only once, so re-entering the page keeps the user's selection. The
        ' first item is selected so LoadData has a category to filter on.
        If cmbMajorCategory.Items.Count < 1 Then
            For Each mc As MajorCategory In Concept.MajorCategories
                cmbMajorCategory.Items.Add(mc)
            Next

            If cmbMajorCategory.Items.Count > 0 Then cmbMajorCategory.SelectedIndex = 0
        End If
    End Sub

    Private Sub SetNextPage()
        Me.NextPage = GetType(TaxTierEnterItemOverrideTaxes)
    End Sub

    Private Sub SetPropertiesFromResource()
        Me.Title = "Set up tax types"

        ' Modify mode uses the managing header; every other mode uses the adding header. Both
        ' insert the tier's name.
        Select Case WizardMode
            Case WizardUtilities.WizardMode.WizardModify
                Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Managing, TaxTier.Name)
            Case Else
                Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Adding, TaxTier.Name)
        End Select

        linkHowAreMyItemsAffected.Text = CyvoFen.MELVAVEL.Wizards.Resources.Taxes.Text.TaxTierEnterMinorCategoryTaxes_HelpLinkText

        ' The help dialog, opened by the link, takes the link's text as its title.
        Me.Frame.HelpDialog.Title = linkHowAreMyItemsAffected.Text
        Me.Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Taxes.Text.TaxTierEnterMinorCategoryTaxes_HelpText
    End Sub

    ''' <summary>
    ''' Set only during a header checkbox bulk set, and read by the CellValueChanged handler.
    ''' </summary>
    Private m_HeaderCheckBoxClick As Boolean = False
End Class
