' Wizard page where the user assigns an inventory number range to every minor category of each
' major category in the concept held in the "ConceptRef" session entry. Entering the page fills
' the combo with the major categories and selects the first one. Its selection-change handler then
' loads that major's minors into the grid, dividing the major's range evenly when the minors have
' no ranges yet. Grid edits, added rows and deleted rows are written back to the same minor list
' by position, so grid row N must always match list item N. ValidateForm then checks every minor
' of every major against the range rules.
Imports Cyvofen.MELVAVEL.DataObjects
Imports WizardUtilities
Imports System.Text

<System.ComponentModel.ToolboxItem(False)> _
Public Class ConceptEnterMinorCategoryRanges

    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private Sub ConceptEnterMinorCategoryRanges_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Dock = DockStyle.Fill
        MustValidateForm = True
        SetNextPage()
    End Sub

    ''' <summary>
    ''' Runs on each visit, so the combo and grid are rebuilt from the session concept every time
    ''' rather than keeping earlier grid contents.
    ''' </summary>
    Private Sub ConceptEnterMinorCategoryRanges_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResource()
        lblErrorMessage.Visible = False
        LoadData()
        SetNextPage()
    End Sub

    Private Sub cmbMajorCategory_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMajorCategory.SelectedIndexChanged

        ' An index of -1 means nothing is selected, so the grid is simply emptied.
        If cmbMajorCategory.SelectedIndex > -1 Then
            If Not cmbMajorCategory.SelectedItem Is Nothing Then
                dgvMinorRanges.Rows.Clear()

                For Each minor As MinorCategory In DirectCast(cmbMajorCategory.SelectedItem, MajorCategory).MinorCategories
                    dgvMinorRanges.Rows.Add(New Object() {DirectCast(minor, TorreTo.Data.NamedObject).Name, DirectCast(minor, Category).InventoryStart, DirectCast(minor, Category).InventoryEnd})
                Next

                Dim m As MajorCategory = DirectCast(cmbMajorCategory.SelectedItem, MajorCategory)
                Dim c As MinorCategory = m.MinorCategories(0)

                ' The column headers show the selected major's bounds so the user can see the
                ' limits the minor ranges must fall within.
                InventoryStart.HeaderText = String.Format("Starting # ({0})", DirectCast(cmbMajorCategory.SelectedItem, MajorCategory).InventoryStart)
                InventoryEnd.HeaderText = String.Format("Ending # ({0})", DirectCast(cmbMajorCategory.SelectedItem, MajorCategory).InventoryEnd)

                ' A first and last minor that both start at 0 are taken to mean no ranges have
                ' been assigned yet, so defaults are generated. Once any range is saved, the
                ' user's values are kept.
                If DirectCast(m.MinorCategories(0), Category).InventoryStart = 0 AndAlso DirectCast(m.MinorCategories(m.MinorCategories.Count - 1), Category).InventoryStart = 0 Then
                    PopulateMinorRanges()
                End If

            End If
        Else
            dgvMinorRanges.Rows.Clear() ' If there are no major categories then clear the minor categorys from the grid.
        End If
    End Sub

    ''' <summary>
    ''' Column 0 is the read-only name column, so only the two number columns are checked. Text that
    ''' is not a whole number, or is negative, cancels validation and leaves the user in the cell.
    ''' </summary>
    Private Sub dgvMinorRanges_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvMinorRanges.CellValidating
        If e.ColumnIndex <> 0 Then
            'get the defined value
            Dim PropertyValue As String = CStr(e.FormattedValue)

            Dim IntValue As Integer = Nothing
            Dim result As Boolean = Int32.TryParse(PropertyValue, IntValue)

            'Check numeric
            If Not result OrElse (e.FormattedValue < 0) Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies both range cells of the edited row into the minor at the same position in the major
    ''' chosen by the combo index; this relies on the combo items keeping the concept's major order.
    ''' Any exception, such as a blank cell that CInt cannot convert, is discarded and the model
    ''' keeps its previous values.
    ''' </summary>
    Private Sub dgvMinorRanges_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMinorRanges.CellValueChanged
        Try
            If e.RowIndex >= 0 Then
                Dim _concept As Concept = Frame.GetSession(Of Concept)("ConceptRef")
                _concept.MajorCategories(cmbMajorCategory.SelectedIndex).MinorCategories(e.RowIndex).InventoryStart = CInt(dgvMinorRanges.Rows(e.RowIndex).Cells("InventoryStart").Value)
                _concept.MajorCategories(cmbMajorCategory.SelectedIndex).MinorCategories(e.RowIndex).InventoryEnd = CInt(dgvMinorRanges.Rows(e.RowIndex).Cells("InventoryEnd").Value)
                _concept = Nothing
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Appends a blank MinorCategory so that the list stays the same length as the grid and row
    ''' indexes keep matching list indexes.
    ''' </summary>
    Private Sub dgvMinorRanges_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvMinorRanges.UserAddedRow
        If Not cmbMajorCategory.SelectedItem Is Nothing Then
            DirectCast(cmbMajorCategory.SelectedItem, MajorCategory).MinorCategories.Add(New MinorCategory)
        End If
    End Sub

    ''' <summary>
    ''' Holds the index of the row being deleted between the deleting and deleted events; -1 when no
    ''' delete is in progress.
    ''' </summary>
    Private deletingRowIndex As Integer = -1

    Private Sub dgvMinorRanges_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles dgvMinorRanges.UserDeletingRow
        ' The index is saved here because the row has already left the grid when UserDeletedRow
        ' fires.
        deletingRowIndex = e.Row.Index
    End Sub

    Private Sub dgvMinorRanges_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvMinorRanges.UserDeletedRow
        If Not cmbMajorCategory.SelectedItem Is Nothing Then
            DirectCast(cmbMajorCategory.SelectedItem, MajorCategory).MinorCategories.RemoveAt(deletingRowIndex)
        End If
        deletingRowIndex = -1
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

    ''' <summary>
    ''' Returns False and shows the first rule violation in lblErrorMessage; on success the label is
    ''' cleared and hidden.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim isValid As Boolean = True
        Dim sbError As New StringBuilder

        lblErrorMessage.Text = String.Empty

        If Not ValidateItemRanges(sbError) Then
            isValid = False
        End If

        'Set the error messages

        lblErrorMessage.Text = sbError.ToString

        'Set the visible property based on error text
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return isValid

    End Function

    ''' <summary>
    ''' Stops at the first violation, so sbError holds only one message. Checks run across all major
    ''' categories, not just the one shown in the grid.
    ''' </summary>
    Private Function ValidateItemRanges(ByRef sbError As StringBuilder) As Boolean

        Dim dt As New DataTable

        With dt.Columns
            .Add("Name", GetType(String))
            .Add("InventoryStart", GetType(Integer))
            .Add("InventoryEnd", GetType(Integer))
        End With

        'Check for no range
        For Each _majorCategory As MajorCategory In Concept.MajorCategories
            For Each _minorCategory As MinorCategory In _majorCategory.MinorCategories
                If _minorCategory.InventoryStart = 0 AndAlso _minorCategory.InventoryEnd = 0 Then
                    sbError.AppendLine(String.Format("The '{0}' minor category within '{1}' has an item range which is not defined.", _minorCategory.Name, _majorCategory.Name))
                    Return False
                End If
                'make sure this range does yet overlap other ranges
                Dim _dr As DataRow = dt.NewRow
                _dr("Name") = _minorCategory.Name
                _dr("InventoryStart") = _minorCategory.InventoryStart
                _dr("InventoryEnd") = _minorCategory.InventoryEnd
                dt.Rows.Add(_dr)
            Next
        Next

        ' Second pass: each minor must have start below end, and every number in its range must
        ' lie inside its major's range and inside no other minor's range.
        For Each _majorCategory As MajorCategory In Frame.GetSession(Of Concept)("ConceptRef").MajorCategories
            For Each _minorCategory As MinorCategory In _majorCategory.MinorCategories
                'Ensure that the start doesn't = end
                If _minorCategory.InventoryStart = _minorCategory.InventoryEnd Then
                    sbError.AppendLine(String.Format("The '{0}' category has an item range where the start and end values are the same.", _minorCategory.Name))
                    Return False
                End If

                If _minorCategory.InventoryStart > _minorCategory.InventoryEnd Then
                    sbError.AppendLine(String.Format("The '{0}' category has an item range where the starting value is greater than the ending value.", _minorCategory.Name))
                    Return False
                End If

                ' Tries every number in the range against every row, so the work grows with range
                ' length times the total number of minors.
                For x As Integer = _minorCategory.InventoryStart To _minorCategory.InventoryEnd
                    For Each _row As DataRow In dt.Rows
                        'See if the number in the category range is not in the major category
                        If x < _majorCategory.InventoryStart OrElse x > _majorCategory.InventoryEnd Then
                            sbError.AppendLine(String.Format("The '{0}' minor category has a item range that is not within the '{1}' major category [{2}-{3}] .", _minorCategory.Name, _majorCategory.Name, _majorCategory.InventoryStart, _majorCategory.InventoryEnd))
                            Return False
                        End If
                        'Are we not the current minor category
                        If _minorCategory.Name <> _row("Name") Then
                            If x >= _row("InventoryStart") AndAlso x <= _row("InventoryEnd") Then
                                sbError.AppendLine(String.Format("The '{0}' category has a item range within the '{1}' category.", _minorCategory.Name, _row("Name").ToString))
                                Return False
                            End If
                        End If
                    Next
                Next
            Next
        Next

        Return True

    End Function

    ''' <summary>
    ''' Splits the selected major's range into consecutive blocks, one per minor, saving them to the
    ''' model and the grid. Example: major 100-199 with 3 minors gives step 99/3=33, so the ranges
    ''' are 100-133, 134-167 and 168-199; the last block is capped at the major's end.
    ''' </summary>
    Private Sub PopulateMinorRanges()
        Dim [step] As Integer
        Dim majorStartRange As Integer
        Dim majorEndRange As Integer


        majorStartRange = DirectCast(cmbMajorCategory.SelectedItem, MajorCategory).InventoryStart
        majorEndRange = DirectCast(cmbMajorCategory.SelectedItem, MajorCategory).InventoryEnd

        Dim minorCategoryCount As Integer = DirectCast(cmbMajorCategory.SelectedItem, MajorCategory).MinorCategories.Count
        ' The division gives a Double, and assigning it to an Integer rounds to the nearest whole
        ' number with ties to even, so 9/2=4.5 becomes 4.
        [step] = (majorEndRange - majorStartRange) / (minorCategoryCount)

        dgvMinorRanges.Rows.Clear()

        For Each minor As MinorCategory In DirectCast(cmbMajorCategory.SelectedItem, MajorCategory).MinorCategories
            DirectCast(minor, Category).InventoryStart = majorStartRange
            If (majorStartRange + [step]) <= majorEndRange Then
                DirectCast(minor, Category).InventoryEnd = majorStartRange + [step]
            Else
                DirectCast(minor, Category).InventoryEnd = majorEndRange
            End If
            ' The start cell reads majorStartRange before it is advanced below, so it matches the
            ' start just stored on the minor.
            dgvMinorRanges.Rows.Add(New Object() {DirectCast(minor, TorreTo.Data.NamedObject).Name, majorStartRange, DirectCast(minor, Category).InventoryEnd})
            ' Each following block starts one past the previous end, so neighbouring blocks never
            ' share a number.
            majorStartRange = majorStartRange + [step] + 1
        Next

    End Sub

    Private Sub LoadData()
        'Load the major categorys into combo
        With cmbMajorCategory
            .Items.Clear()
            For Each majorCat As MajorCategory In Concept.MajorCategories
                .Items.Add(majorCat)
            Next
        End With

        With dgvMinorRanges
            .Rows.Clear()
            .Columns("MinorName").ReadOnly = True
            .Columns("MinorName").DefaultCellStyle.BackColor = Color.Gainsboro
        End With

        ' Selecting index 0 fires cmbMajorCategory_SelectedIndexChanged, which fills the grid for
        ' the first major.
        cmbMajorCategory.SelectedIndex = 0
        cmbMajorCategory.Focus()

    End Sub

    ''' <summary>
    ''' Sets the page that the wizard opens after this one.
    ''' </summary>
    Private Sub SetNextPage()
        NextPage = GetType(ConceptEnterPriceLevels)
    End Sub

    Private Sub SetPropertiesFromResource()
        Title = "Set up item ranges for minor categories"

        'Setup code
        lnkHelp.Text = Global.CyvoFen.MELVAVEL.Wizards.Resources.Concept.Text.ConceptHelpLink_ShowMeAnExample
        Frame.HelpDialog.Title = lnkHelp.Text
        Frame.HelpDialog.HelpText = Global.CyvoFen.MELVAVEL.Wizards.Resources.Concept.Text.ConceptEnterMinorRange_HelpText

        'Header
        If Frame.GetSession(Of WizardMode)("WizardMode") = WizardMode.WizardModify Then
            HeaderTitle = String.Format("Managing '{0}'", Frame.GetSession(Of Concept)("ConceptRef").Name)
        Else
            HeaderTitle = String.Format("Adding '{0}'", Frame.GetSession(Of Concept)("ConceptRef").Name)
        End If
    End Sub

End Class
