''' <summary>
''' Turns the session's screen on or off; before turning it off, it lets the user pick which menus
''' that hold the screen should drop it. Screen and Concept are read from the wizard frame's session
''' under "ScreenRef" and "ConceptRef". On Load, the grid is bound to the lazily built MenuTable. On
''' each page enter, the text is chosen from Screen.Disabled, and in the turn-off case LoadDataTable
''' refills the table and FormatDataGrid styles it. The command button then saves the change and
''' either goes back to ScreenSelectModifyAction or finishes the wizard.
''' </summary>
Public Class ScreenTurnOnOff
    Inherits TorreTo.Shell.Wizard.WizardPage

#Region "Constants"

    'Shared
    Const _CheckBoxColumnIndex As Integer = 1

#End Region

#Region "Properties"

    ''' <summary>
    ''' The getter reads through GetSession and the setter writes WizardSession directly, and both
    ''' use the "ScreenRef" key, so a value set here is what later reads return.
    ''' </summary>
    Private Property Screen() As Cyvofen.MELVAVEL.DataObjects.Screen
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Screen)("ScreenRef")
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.Screen)
            Me.Frame.WizardSession("ScreenRef") = value
        End Set
    End Property

    Private ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
    End Property

    'Menu Data Table (1 per each page, singleton).
    Dim _MenuTable As DataTable = Nothing
    ''' <summary>
    ''' _MenuTable is assigned before SetupDataTable runs, so when SetupDataTable reads MenuTable it
    ''' gets the new table instead of calling back into this getter again.
    ''' </summary>
    Private ReadOnly Property MenuTable As DataTable
        Get
            If _MenuTable Is Nothing Then
                _MenuTable = New DataTable
                SetupDataTable()
            End If
            Return _MenuTable
        End Get
    End Property

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Binding happens before any rows exist; rows that LoadDataTable adds later show up through
    ''' the bound DefaultView.
    ''' </summary>
    Private Sub ScreenTurnOnOff_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        'Set the dock style to fill
        Me.Dock = DockStyle.Fill

        'Set property
        SetGridDataSource()

    End Sub

    ''' <summary>
    ''' Turning a screen on touches no menus, so the grid and label stay hidden. Turning one off
    ''' reloads the grid on every entry and shows it only when at least one menu holds the screen,
    ''' with the first Select cell focused.
    ''' </summary>
    Private Sub ScreenTurnOnOff_WizardPageEnter(sender As Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        'Set properties
        If Screen.Disabled = True Then
            Me.Title = String.Format("Would you like to turn on '{0}'?", Screen.Name)
            Me.cmdTurnOnOffTier.Text = "Yes, turn on this screen"
            Me.cmdTurnOnOffTier.Description = "All settings have retained their last know values."
            Me.cmdTurnOnOffTier.Image = Resources.Screens.Images.Screen_Shield_Apply
            Me.dgvMenus.Hide()
            Me.lblMenus.Hide()
        Else
            Me.Title = String.Format("Are you sure you want to turn off '{0}'?", Screen.Name)
            Me.cmdTurnOnOffTier.Text = "I'm sure, turn off this screen"
            Me.cmdTurnOnOffTier.Description = "Disable this screen. I don't want to use it anymore."
            Me.cmdTurnOnOffTier.Image = Resources.Screens.Images.Screen_Shield_Delete
            LoadDataTable()
            If Me.dgvMenus.RowCount > 0 Then
                Me.dgvMenus.Show()
                Me.lblMenus.Show()
                FormatDataGrid()
                dgvMenus.Rows(0).Cells("Select").Selected = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The turn-on path flips Disabled, saves and returns to ScreenSelectModifyAction. The turn-off
    ''' path first strips the screen from every checked menu, then disables it, resets Number to 0,
    ''' saves and finishes the wizard.
    ''' </summary>
    Private Sub cmdTurnOnOffTier_Click(sender As Object, e As System.EventArgs) Handles cmdTurnOnOffTier.Click

        'If the screen is disabled...
        If Me.Screen.Disabled = True Then
            Me.Screen.Disabled = False
            Me.Screen.Save(False)
            Me.Frame.Go(GetType(ScreenSelectModifyAction))
        Else
            'Remove screen from selected checkboxes
            Dim _ID As Guid
            Dim _CurrentMenu As Cyvofen.MELVAVEL.DataObjects.Menu
            Dim _CurrentScreen As Cyvofen.MELVAVEL.DataObjects.Screen

            For Each row As DataGridViewRow In dgvMenus.Rows
                ' Rows are loaded with Select False, so only rows the user toggled or set through
                ' the header pass this test.
                If row.Cells("Select").Value = True Then

                    'Get selected menu
                    _ID = New Guid(row.Cells("ID").Value.ToString)
                    ' A new Menu object is built from the row's ID instead of reusing the instance
                    ' held in Concept.Menus.
                    _CurrentMenu = New Cyvofen.MELVAVEL.DataObjects.Menu(_ID)

                    'Get screen in menu
                    _CurrentScreen = _CurrentMenu.Screens.Where(Function(x) x.ID.Equals(Me.Screen.ID)).FirstOrDefault

                    'Remove screen from menu and update database
                    _CurrentMenu.Screens.Remove(_CurrentScreen, True)
                    _CurrentMenu.SaveScreens()

                End If
            Next

            'Turn off screen
            Me.Screen.Disabled = True
            Me.Screen.Number = 0
            Me.Screen.Save(False)
            Me.Frame.Finish()

        End If


    End Sub

    ''' <summary>
    ''' Raised by the header cell that UpdateCheckBoxHeader() installs; it forwards to the overload
    ''' that copies the header's state into the rows.
    ''' </summary>
    Private Sub dgvCheckBoxHeader_CheckBoxClicked(ByVal sender As Object, ByVal e As DataGridViewCheckBoxHeaderCellEventArgs)
        UpdateCheckBoxHeader(sender, e)
    End Sub

    ''' <summary>
    ''' FormatDataGrid makes the Select column ReadOnly, so the value is toggled here by hand. A
    ''' DBNull cell counts as unchecked, so the first click sets it to True. RowIndex -1 is the
    ''' header row and is skipped. The header is then rebuilt to match the new row states.
    ''' </summary>
    Private Sub dgvMenus_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMenus.CellContentClick

        'Set value on cell click
        If e.ColumnIndex = dgvMenus.Columns("Select").Index And e.RowIndex <> -1 Then
            If dgvMenus.Rows(e.RowIndex).Cells("Select").Value IsNot DBNull.Value Then
                dgvMenus.Rows(e.RowIndex).Cells("Select").Value = Not CBool(dgvMenus.Rows(e.RowIndex).Cells("Select").Value)
            Else
                dgvMenus.Rows(e.RowIndex).Cells("Select").Value = True
            End If
            Me.UpdateCheckBoxHeader()
        End If

    End Sub

    ''' <summary>
    ''' Commits a checkbox edit at once, so the cell's Value already holds the click when other
    ''' handlers read it.
    ''' </summary>
    Private Sub dgvMenus_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgvMenus.CurrentCellDirtyStateChanged
        dgvMenus.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Builds a new header cell on each call and puts it on column 1. That is the Select column,
    ''' because SetupDataTable adds ID first and Select second. The header's check state is then
    ''' synced from the current rows before its click event is subscribed.
    ''' </summary>
    Private Sub UpdateCheckBoxHeader()

        'Setup header
        Dim _Column As DataGridViewColumn = dgvMenus.Columns(_CheckBoxColumnIndex)
        Using _Header As New DataGridViewCheckBoxHeaderCell(HorizontalAlignment.Left)
            _Column.HeaderCell = _Header
            _Header.UpdateState(dgvMenus, _Column.Index)
            AddHandler _Header.CheckBoxClicked, AddressOf dgvCheckBoxHeader_CheckBoxClicked
        End Using

    End Sub

    ''' <summary>
    ''' Only visible rows take the header's value; rows hidden by a view filter keep theirs.
    ''' RefreshEdit redraws the cell being edited so it shows the new value.
    ''' </summary>
    Private Sub UpdateCheckBoxHeader(ByVal sender As Object, ByVal e As DataGridViewCheckBoxHeaderCellEventArgs)

        'Get column index
        Dim _ColumnIndex As Integer = CType(sender, DataGridViewCheckBoxHeaderCell).ColumnIndex

        'Set values
        For Each _Row As DataGridViewRow In Me.dgvMenus.Rows
            If _Row.Visible = True Then _Row.Cells(_ColumnIndex).Value = e.Checked
        Next

        dgvMenus.RefreshEdit()

    End Sub

    ''' <summary>
    ''' Making ID the primary key means the table rejects a second row for the same menu.
    ''' </summary>
    Private Sub SetupDataTable()

        Dim keys(0) As DataColumn
        With MenuTable

            'Clear the data table
            .Clear()

            'Add columns
            .Columns.Add("ID", GetType(System.Guid))
            .Columns.Add("Select", GetType(Boolean))
            .Columns.Add("MenuName", GetType(String))
            .Columns.Add("MenuDescription", GetType(String))

            'Set Primary Key
            keys(0) = .Columns(0)
            .PrimaryKey = keys
        End With


    End Sub

    Private Sub SetGridDataSource()

        'Set the binding
        dgvMenus.DataSource = MenuTable.DefaultView

    End Sub

    ''' <summary>
    ''' Values are passed as strings and converted by the typed columns: the Guid text becomes a
    ''' Guid and "False" becomes Boolean False. Menus are added in name order.
    ''' </summary>
    Private Sub LoadDataTable()

        'Clear the datatable
        MenuTable.Clear()

        'Get menus that contain this screen
        For Each _Menu As Cyvofen.MELVAVEL.DataObjects.Menu In Concept.Menus.OrderBy(Function(x) x.Name)
            For Each _Screen As Cyvofen.MELVAVEL.DataObjects.Screen In _Menu.Screens

                'If it's the same screen
                If _Screen.ID = Me.Screen.ID Then
                    'Add in row
                    MenuTable.Rows.Add(New String() {_Menu.ID.ToString, CStr(False), _Menu.Name, _Menu.Description})

                    ' Stops at the first match, so a menu that lists the screen more than once
                    ' still gives only one row.
                    Exit For

                End If

            Next
        Next

    End Sub

    ''' <summary>
    ''' Columns are matched by DataPropertyName, so this works on the columns the grid generates
    ''' from the table. MenuDescription fills the width left over, down to a minimum of 150.
    ''' </summary>
    Private Sub FormatDataGrid()

        For Each _Column As DataGridViewColumn In Me.dgvMenus.Columns
            With _Column

                'Set column format
                Select Case _Column.DataPropertyName
                    Case "ID"
                        _Column.Visible = False
                    Case "Select"
                        _Column.DisplayIndex = 1
                        _Column.HeaderText = "Select"
                        _Column.Width = 125
                        _Column.ReadOnly = True
                    Case "MenuName"
                        _Column.HeaderText = "Menu Name"
                        _Column.DisplayIndex = 2
                        _Column.Width = 150
                        _Column.ReadOnly = True
                    Case "MenuDescription"
                        _Column.HeaderText = "Menu Description"
                        _Column.DisplayIndex = 3
                        _Column.ReadOnly = True
                        _Column.MinimumWidth = 150
                        _Column.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                End Select


            End With
        Next


        'Update header and refresh grid
        Me.UpdateCheckBoxHeader()
        dgvMenus.Refresh()

    End Sub

#End Region

End Class
