Imports Cyvofen.MELVAVEL.DataObjects
Imports System.ComponentModel
Imports CyvoFen.MELVAVEL.Wizards.Resources
Imports TorreTo
Imports TorreTo.Data
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports TorreTo.Windows.Forms

<ToolboxItem(False)> _
Public Class MenuSelectScreen
    Inherits SegoeUIWizardPage

#Region " Private variables "

    ''' <summary>
    ''' One bitmap per state is shared by every row of the grid.
    ''' </summary>
    Private m_secure_green_16x16 As New Bitmap(Shields.secure_green_16x16)
    Private m_secure_yellow_16x16 As New Bitmap(Shields.secure_yellow_16x16)

#End Region

#Region " Constructors "

    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

#Region " Public properties "
    Public ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
    End Property


    Public Property Menu() As Cyvofen.MELVAVEL.DataObjects.Menu
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Menu)("MenuRef")
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.Menu)
            ' Stored in the wizard session, so every page reading "MenuRef" sees the same menu.
            Frame.WizardSession("MenuRef") = value
        End Set
    End Property

#End Region

#Region " Methods "

    Private Sub MenuSelectScreen_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Dock = DockStyle.Fill

        'Enable validation on the wizard page
        MustValidateForm = True

        ' set the next page
        SetNextPage()
    End Sub

    Private Sub MenuSelectScreen_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' fill dialog with values from database
        SetPropertiesFromResources()

        ' fill screens list control
        CreateDataTable()
    End Sub

    ''' <summary>
    ''' Menu.Screens is rebuilt from the ticked rows in DataTable row order, not the grid's display
    ''' sort.
    ''' </summary>
    Private Sub MenuSelectScreen_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' clear previous selections
        Menu.Screens.Clear(True)

        ' save/select screens
        For Each _row As DataRow In CType(dgvScreens.DataSource, DataTable).Rows
            'Only worry about checked screens
            If _row("Select") Then
                ' Rows are matched back to Concept screens by ScreenName, so that column must hold
                ' the key Concept.Screens.Item accepts.
                Menu.Screens.Add(Concept.Screens.Item(_row("ScreenName")))
            End If
        Next
    End Sub

    Private Sub dgvScreens_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvScreens.CellDoubleClick
        'Toggle the checkbox value.
        If e.RowIndex > -1 Then
            ' Every row is created with a Boolean in Select, so the value is never DBNull here.
            dgvScreens.Rows(e.RowIndex).Cells("Select").Value = Not dgvScreens.Rows(e.RowIndex).Cells("Select").Value
        End If
    End Sub

    Private Sub cmdAddScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddScreen.Click
        Dim _screen As Cyvofen.MELVAVEL.DataObjects.Screen = Nothing

        ' load the wizard to add a new screen
        Using wiz As New AeroWizard
            With wiz

                .Title = "Add a screen"
                .HeaderImage = Screens.Images.Screen

                ' add the concept object to wizard manager
                .Frame.WizardSession.Add("ConceptRef", Concept)
                .Frame.WizardSession.Add("ScreenType", Cyvofen.MELVAVEL.DataObjects.Screen.ScreenTypes.FoPNumericConfigScreen)
                .Frame.WizardSession.Add("NoDesign", True)
                ' The child wizard sees only the session values seeded above, not this wizard's
                ' session.
                .Frame.Go(GetType(ScreenSelectCreateAction))
                If .ShowDialog(Me.ParentForm) = DialogResult.OK Then
                    ' ScreenRef is read only after OK, because a cancelled wizard gives no screen.
                    _screen = .Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Screen)("ScreenRef")
                    'DO NOT ADD the screen to the menu since we don't want auto-add as we do with Menu/OrderSets.
                    ' add new screen to Concept collection and screen grid control
                    Concept.LoadScreens(False)
                    ' New screens go in unticked with sort order 65000, so they sort after the
                    ' ticked screens (numbered 1..n) and among the other unticked ones. They are
                    ' not added to the menu here.
                    CType(dgvScreens.DataSource, DataTable).Rows.Add(m_secure_green_16x16, _screen.Name, _screen.Description, False, 65000)
                    dgvScreens.Sort(dgvScreens.Columns("SortOrder"), System.ComponentModel.ListSortDirection.Ascending)
                End If
            End With
        End Using
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

    Private Sub CreateDataTable()
        ' release the previous data table
        If dgvScreens.DataSource IsNot Nothing Then
            CType(dgvScreens.DataSource, DataTable).Dispose()
            dgvScreens.DataSource = Nothing
        End If

        Dim _image As Image = Nothing
        Dim _table As New DataTable()

        ' add the columns
        With _table.Columns
            .Add("EnabledImage", GetType(Bitmap))
            .Add("ScreenName", GetType(String))
            .Add("ScreenDescription", GetType(String))

            ' Add SELECT column
            .Add("Select", GetType(Boolean))
            .Add("SortOrder", GetType(Integer))
        End With

        Concept.LoadScreens(False)
        ' add screen selected
        For Each _screen As Cyvofen.MELVAVEL.DataObjects.Screen In Menu.Screens
            ' set image properties (enabled screen)
            If _screen.Disabled Then
                _image = m_secure_yellow_16x16
            Else
                _image = m_secure_green_16x16
            End If

            ' Ticked rows get their 1-based position in the menu, e.g. the menu's third screen
            ' gets 3, so the initial sort keeps the menu's own order.
            _table.Rows.Add(_image, _screen.Name, _screen.Description, True, (_table.Rows.Count + 1))
        Next


        ' add screen <not> selected
        For Each _screen As Cyvofen.MELVAVEL.DataObjects.Screen In Concept.Screens
            ' Matched by ID, so a screen already in the menu is not listed a second time as
            ' unticked.
            If Not Menu.Screens.Contains(_screen.ID) Then
                ' set image properties (enabled screen)
                If _screen.Disabled Then
                    _image = m_secure_yellow_16x16
                Else
                    _image = m_secure_green_16x16
                End If

                ' Unticked screens all share 65000, which is above any ticked position, so ticked
                ' screens always list first.
                _table.Rows.Add(_image, _screen.Name, _screen.Description, False, 65000)
            End If
        Next


        'Set the data source for the list view control
        dgvScreens.DataSource = _table

        'Sort the list by sort order.
        dgvScreens.Sort(dgvScreens.Columns("SortOrder"), System.ComponentModel.ListSortDirection.Ascending)

        ' set column names and appearance
        With dgvScreens
            'First column is always a transparent header and the table icon.
            .Columns("EnabledImage").HeaderText = ""
            ' An 18-pixel width fits the 16x16 shield icon.
            .Columns("EnabledImage").Width = 18

            .Columns("ScreenName").HeaderText = "Screen Name"
            .Columns("ScreenName").SortMode = DataGridViewColumnSortMode.Automatic
            .Columns("ScreenName").ReadOnly = True

            .Columns("ScreenDescription").HeaderText = "Description"
            .Columns("ScreenDescription").SortMode = DataGridViewColumnSortMode.Automatic
            .Columns("ScreenDescription").ReadOnly = True
            .Columns("ScreenDescription").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            ' Make the SELECT column sortable
            .Columns("Select").SortMode = DataGridViewColumnSortMode.Automatic

            ' Make sure the sort order column is read only and hidden
            .Columns("SortOrder").ReadOnly = True
            ' SortOrder only drives the sort and is never shown or edited.
            .Columns("SortOrder").Visible = False
        End With
    End Sub

    Private Sub SetNextPage()
        NextPage = GetType(MenuSortScreens)
    End Sub

    Private Sub SetPropertiesFromResources()
        With Frame
            ' Any other mode leaves HeaderTitle unchanged.
            Select Case .GetSession(Of WizardUtilities.WizardMode)("WizardMode")
                Case WizardUtilities.WizardMode.WizardAdd, WizardUtilities.WizardMode.WizardCopy
                    HeaderTitle = String.Format("Adding '{0}'", Menu.Name)
                Case WizardUtilities.WizardMode.WizardModify
                    HeaderTitle = String.Format("Managing '{0}'", Menu.Name)
            End Select

            cmdAddScreen.Description = String.Format(Resources.Generic.Text.CmdAddObjectDescription, "screen")
            cmdAddScreen.Image = Screens.Images.Screen_Green_Add

            .HelpDialog.Title = lnkHelp.Text
            .HelpDialog.HelpText = Resources.Menu.Text.MenuSelectScreen_HelpText
        End With
    End Sub

    Public Overrides Function ValidateForm() As Boolean
        Dim _result As Boolean = True
        ' CurrentRows includes rows added through "Add a screen", so newly ticked screens count
        ' toward the limit.
        Dim _dv As DataView = New DataView(CType(dgvScreens.DataSource, DataTable), "Select = True", "", DataViewRowState.CurrentRows)


        ' Verify we don't have too many screens selected.
        If _dv.Count > 30 Then
            lblErrorMessage.Text = String.Format("A maximum of 30 screens can be selected. There are currently {0} selected.", _dv.Count)
            _result = False
        End If

        ' Choose the next page when no screens are selected.
        If _dv.Count = 0 Then
            'If we are managing a MenuScreens type, we are ok with no screens since we will be 
            'managing this later on the summary page.
            If Frame.WizardSession("ManageType") = MenuSelectManageAction.ManageType.ManageScreens Then
                Me.NextPage = GetType(MenuSaveExit)
            Else
                Me.NextPage = GetType(MenuEnterFastOrderMiscTableProperties)
            End If
        Else
            SetNextPage()
        End If

        lblErrorMessage.Visible = Not _result
        Return _result

    End Function

#End Region

    Private Sub MenuSelectScreen_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        m_secure_green_16x16.Dispose()
        m_secure_yellow_16x16.Dispose()
    End Sub

End Class
