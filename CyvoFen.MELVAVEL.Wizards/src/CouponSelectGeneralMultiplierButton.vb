' Lets the user pick one dropdown button that has no modifier function from the concept's active
' screens, and stores it as the button of the coupon's first qualifier. Each time the page is
' entered, LoadData rebuilds the grid from the Concept and Coupon held in the frame session,
' pre-checking buttons the qualifier already holds, and ApplyFilter then narrows it by the search
' box. Checking a row unchecks every other row. On leaving, ValidateForm requires exactly one
' checked row, and the qualifier's button list is then rebuilt from that row.
Imports CyvoFen.MELVAVEL.DataObjects

Public Class CouponSelectGeneralMultiplierButton

#Region "Properties"

    ''' <summary>
    ''' Read from the frame session under "ConceptRef" on every access, so each use sees whatever
    ''' object the session currently holds.
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    ''' <summary>
    ''' Same pattern as Concept, using the session key "CouponRef".
    ''' </summary>
    Private ReadOnly Property Coupon() As Coupon
        Get
            Return Me.Frame.GetSession(Of Coupon)("CouponRef")
        End Get
    End Property

#End Region

#Region "Initialize Page"

    ''' <summary>
    ''' Set default properties for page
    ''' </summary>
    Private Sub SelectGeneralMultiplierButton_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Dock = DockStyle.Fill
        Me.MustValidateForm = True
        SetNextPage()

    End Sub

    ''' <summary>
    ''' Set properties that change with Wizard Flow.
    ''' </summary>
    Private Sub SelectGeneralMultiplierButton_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        SetPropertiesFromResources()
        Me.lblNote.Visible = False
        ' LoadData replaces the grid's DataView, so the filter must be applied after it, to the
        ' new view.
        LoadData()
        ApplyFilter()
        SetNextPage()

    End Sub
#End Region

#Region "Process Page"

    ''' <summary>
    ''' Save data and apply session.
    ''' </summary>
    Private Sub SelectGeneralMultiplierButton_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        'Save data
        If Me.ValidateForm() Then

            ' The qualifier's list is emptied first so that only the rows still checked end up on
            ' it.
            Me.Coupon.Qualifiers(0).Buttons.Clear(True)
            ' Replaces the search filter, so the loop sees only checked rows, including any hidden
            ' by the search; the next page entry binds a fresh view anyway.
            CType(dgvButtons.DataSource, DataView).RowFilter = String.Format("Checked = 'True'")
            For Each Row As DataRowView In CType(dgvButtons.DataSource, DataView)
                ' A checked row is saved when its ScreenName matches an active screen, the same
                ' set of screens the grid lists.
                For Each Screen As Screen In Me.Concept.Screens.GetActive
                    If Screen.Name = Row.Item("ScreenName") Then
                        ' Master buttons are searched first, then tiered buttons; Exit For stops
                        ' each list at the first ID match, and the Contains check keeps a button
                        ' from being added twice.
                        For Each ScreenButton As ScreenButton In Screen.MasterScreenButtons
                            If ScreenButton.ID = CType(Row.Item("ScreenButtonId"), Guid) Then
                                If Not Me.Coupon.Qualifiers(0).Buttons.Contains(ScreenButton) Then
                                    Me.Coupon.Qualifiers(0).Buttons.Add(ScreenButton)
                                End If
                                Exit For
                            End If
                        Next
                        For Each ScreenButton As ScreenButton In Screen.TieredScreenButtons
                            If ScreenButton.ID = CType(Row.Item("ScreenButtonId"), Guid) Then
                                If Not Me.Coupon.Qualifiers(0).Buttons.Contains(ScreenButton) Then
                                    Me.Coupon.Qualifiers(0).Buttons.Add(ScreenButton)
                                End If
                                Exit For
                            End If
                        Next
                    End If
                Next
            Next

        End If

    End Sub

    ''' <summary>
    ''' Filter the button list.
    ''' </summary>
    Private Sub txtSearchWords_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchWords.TextChanged

        ApplyFilter()

    End Sub

    ''' <summary>
    ''' Select only the clicked row.
    ''' </summary>
    Private Sub dgvButtons_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvButtons.CellValueChanged

        Dim Row As DataRow
        ' A RowIndex of -1 is the header row; only edits to the Checked column trigger the uncheck
        ' pass.
        If (e.RowIndex <> -1) AndAlso (e.ColumnIndex = dgvButtons.Columns.Item("Checked").Index) Then
            For Each Row In CType(dgvButtons.DataSource, DataView).Table.Rows
                ' Walks the underlying table rather than the filtered view, so rows hidden by the
                ' search are unchecked too. For example, with A checked, checking B sets A to
                ' False and leaves B checked.
                If (Row("ScreenButtonId") <> Me.dgvButtons.Rows(e.RowIndex).Cells("ScreenButtonId").Value) Then
                    Row("Checked") = False
                End If
            Next
            ' RefreshEdit and Refresh make the grid redraw the cleared check boxes, including the
            ' cell being edited.
            dgvButtons.RefreshEdit()
            dgvButtons.Refresh()
        End If

    End Sub

#End Region

#Region "Private Subroutines"

    ''' <summary>
    ''' Retrieve button data and bind to grid.
    ''' </summary>
    Private Sub LoadData()

        Dim dt As New DataTable

        'Reset bindings in grid.
        If (Me.dgvButtons.DataSource IsNot Nothing) Then
            ' The previous table and view are disposed and unbound before a new table is built, so
            ' repeated page entries do not stack old bindings.
            CType(Me.dgvButtons.DataSource, DataView).Table.Dispose()
            CType(Me.dgvButtons.DataSource, DataView).Table = CType(Nothing, DataTable)
            CType(Me.dgvButtons.DataSource, DataView).Dispose()
            Me.dgvButtons.DataSource = Nothing
        End If

        With dt.Columns
            .Add("ScreenName")
            .Add("ScreenTierName")
            .Add("ScreenButtonId", GetType(System.Guid))
            .Add("ButtonName")
            .Add("ButtonDescription")
            ' Typed Boolean so the "Checked = 'True'" filters elsewhere select checked rows and
            ' the column renders as a check box.
            .Add("Checked", GetType(System.Boolean))
        End With

        'Update the screens in case a button was just added.
        Concept.LoadScreens(False)
        With Coupon

            'Get all screens for the Tier
            For Each Screen As Screen In Concept.Screens.GetActive
                'Retrieve all master buttons.
                For Each Button As ScreenButton In Screen.MasterScreenButtons
                    ' Only dropdown buttons with no modifier function are offered; tiered buttons
                    ' below use the same test.
                    If (Button.Button.ButtonType = DataObjects.Button.ButtonTypes.DropdownButton) AndAlso (Button.ButtonProperties.ModifierFunction = ButtonProperties.ModifierFunctions.None) Then
                        dt.Rows.Add(Screen.Name, "Master", _
                                    Button.ID, Button.Name, Button.Button.Description, _
                                     .Qualifiers(0).Buttons.Contains(Button.ID))
                    End If
                Next
                If (Screen.IsTiered) Then
                    ' Retrieve TieredButtons
                    For Each Button As ScreenButton In Screen.TieredScreenButtons
                        If (Button.Button.ButtonType = DataObjects.Button.ButtonTypes.DropdownButton) AndAlso (Button.ButtonProperties.ModifierFunction = ButtonProperties.ModifierFunctions.None) Then
                            ' The tier name is looked up by the button's ScreenTierID in the
                            ' screen's tier group; master buttons get the literal "Master"
                            ' instead.
                            dt.Rows.Add(Screen.Name, Screen.ScreenTierGroup.ScreenTiers(Button.ScreenTierID).Name, _
                            Button.ID, Button.Name, Button.Button.Description, _
                             .Qualifiers(0).Buttons.Contains(Button.ID))
                        End If
                    Next
                End If
            Next

        End With

        'Bind datatable to grid.
        Me.dgvButtons.DataSource = New DataView(dt, String.Empty, String.Empty, DataViewRowState.CurrentRows)

        With Me.dgvButtons
            .Columns("ScreenTierName").HeaderText = "Screen Tier Name"
            .Columns("ScreenName").HeaderText = "Screen"
            .Columns("ButtonName").HeaderText = "Button"
            .Columns("ButtonDescription").HeaderText = "Description"
            .Columns("Checked").HeaderText = "Select"

            ' Every column except Checked is read-only and greyed, so the selection box is the
            ' only editable cell.
            .Columns("ScreenName").ReadOnly = True
            .Columns("ScreenName").DefaultCellStyle.BackColor = Color.Gainsboro
            .Columns("ScreenTierName").ReadOnly = True
            .Columns("ScreenTierName").DefaultCellStyle.BackColor = Color.Gainsboro
            .Columns("ScreenButtonId").ReadOnly = True
            .Columns("ScreenButtonId").DefaultCellStyle.BackColor = Color.Gainsboro
            .Columns("ButtonName").ReadOnly = True
            .Columns("ButtonName").DefaultCellStyle.BackColor = Color.Gainsboro
            .Columns("ButtonDescription").ReadOnly = True
            .Columns("ButtonDescription").DefaultCellStyle.BackColor = Color.Gainsboro

            ' The ID stays hidden but is still read by the single-check handler and by the save
            ' loop on page leave.
            .Columns("ScreenButtonId").Visible = False
        End With

    End Sub

    ''' <summary>
    ''' Apply filter to grid.
    ''' </summary>
    Private Sub ApplyFilter(ByVal NewFilter As String)

        ' A filter expression the DataView rejects throws; the exception is swallowed and the
        ' previous filter stays in effect.
        If Me.dgvButtons.DataSource IsNot Nothing Then
            Try
                CType(Me.dgvButtons.DataSource, DataView).RowFilter = NewFilter
            Catch ex As Exception
                'Do nothing
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Create filter for grid.
    ''' </summary>
    Private Sub ApplyFilter()

        ' The search text is passed through GetSQLSafeString and matched with LIKE against four
        ' columns. For example, "Tip" keeps rows whose tier, screen, button name or description
        ' contains "Tip". Empty text yields '%%', which keeps every row.
        ApplyFilter(String.Format("(ScreenTierName LIKE '%{0}%' OR ScreenName LIKE '%{0}%' OR ButtonName LIKE '%{0}%' OR ButtonDescription LIKE '%{0}%') ", _
                                  StringUtilities.GetSQLSafeString(Me.txtSearchWords.Text)))

    End Sub

#End Region

#Region "Common Wizard Subroutines"

    ''' <summary>
    ''' Set Next Page
    ''' </summary>
    Private Sub SetNextPage()

        Me.NextPage = GetType(CouponChooseCouponAccess)

    End Sub

    ''' <summary>
    ''' Check the UI Mode flag and Assign properties to page labels accordingly
    ''' </summary>
    Private Sub SetPropertiesFromResources()

        Me.Title = "Select a button to multiply the open dollar amount of the coupon"
        ' Only add, copy and modify modes set HeaderTitle; any other mode leaves it unchanged.
        Select Case Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
            Case WizardUtilities.WizardMode.WizardAdd, WizardUtilities.WizardMode.WizardCopy
                Me.HeaderTitle = String.Format("Adding '{0}'", Me.Coupon.Name)
            Case WizardUtilities.WizardMode.WizardModify
                Me.HeaderTitle = String.Format("Managing '{0}'", Me.Coupon.Name)
        End Select

    End Sub

    ''' <summary>
    ''' Validate user entry on screen
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean

        Dim bolValid As Boolean = True
        Dim objError As New Text.StringBuilder
        Dim strSave As String = String.Empty

        'Check for single row.
        strSave = CType(dgvButtons.DataSource, DataView).RowFilter.ToString

        ' The current filter is saved, then the view is narrowed to checked rows so the grid's
        ' RowCount counts the selections. Zero selections fails; more than one should not normally
        ' occur because of the uncheck handler.
        CType(dgvButtons.DataSource, DataView).RowFilter = "Checked = 'True'"
        If (dgvButtons.RowCount <> 1) Then
            objError.AppendLine("* You must select one button.")
            bolValid = False
        End If
        ' Restoring the saved filter returns the user to the search results they were viewing.
        CType(dgvButtons.DataSource, DataView).RowFilter = strSave

        Me.lblNote.Text = objError.ToString
        ' The note is shown only when validation produced a message, and hidden again once the
        ' form is valid.
        Me.lblNote.Visible = Me.lblNote.Text.Length > 0

        Return bolValid

    End Function

#End Region

End Class
