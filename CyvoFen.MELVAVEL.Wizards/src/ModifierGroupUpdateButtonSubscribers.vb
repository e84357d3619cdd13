' Wizard page where the user picks which buttons use each modifier button of a modifier group,
' using a list of the group's modifiers beside a grid of check boxes. On each page entry, LoadData
' numbers the group's modifiers and binds them to the list box. LoadButton then reads the buttons
' that use the group into m_ButtonList and fills the session entries, and LoadDataGrid shows the
' part of that list for the selected modifier. Clicks on the check column or its header change
' IsActive in m_ButtonList for the current modifier, which is identified by
' m_ModifierGroupButtonId and m_UniqueNo as set by GetFilterList. On leaving, changed entries are
' stored in the wizard session for later pages, and the next page depends on whether the TurnOff
' session key is present.
Imports TorreTo.Shell.Shared

Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports System.Data.SqlClient
Imports TorreTo.Data.Shared
Imports TorreTo.Shell.Wizard
Imports System.ComponentModel
Imports Cyvofen.MELVAVEL.Wizards.Resources

<ToolboxItem(False)> Public Class ModifierGroupUpdateButtonSubscribers

#Region "Member Variables"

    ''' <summary>
    ''' True while the list box is being rebound or the grid reloaded, so the SelectedIndexChanged
    ''' events raised by that work do not start a second grid load.
    ''' </summary>
    Private m_LoadingData As Boolean = False
    ''' <summary>
    ''' Set by any check box or header click; WizardPageLeave uses it to choose between building a
    ''' change list and setting UpdateBtnModBtnList to Nothing.
    ''' </summary>
    Private m_UpdateFlag As Boolean = False
    ''' <summary>
    ''' Button entries for every modifier of the group at once; the grid shows only the entries
    ''' matching the current filter key, and the click handlers write IsActive back into the entries
    ''' of this list.
    ''' </summary>
    Private m_ButtonList As List(Of ButtonModifierButton) = New List(Of ButtonModifierButton)
    Private m_ModButtonList As List(Of ModifierButton) = New List(Of ModifierButton)
    ''' <summary>
    ''' Together with m_UniqueNo this is the current filter key, set by GetFilterList and LoadData
    ''' and read by ListById and both click handlers.
    ''' </summary>
    Private m_ModifierGroupButtonId As Guid = Guid.Empty
    ''' <summary>
    ''' Copied from the hidden cells of the last clicked row to pick the matching entry in
    ''' m_ButtonList.
    ''' </summary>
    Private m_ButtonModifierId As Guid = Guid.Empty
    Private m_ButtonId As Guid = Guid.Empty
    Private m_UniqueNo As Integer = 0

#End Region

#Region "Data Class Used for Converting to Listbox"

    ''' <summary>
    ''' List-box item; DisplayMember and ValueMember bind by the property names ButtonName and
    ''' ModifierGroupButtonId, so renaming those properties breaks the binding.
    ''' </summary>
    Private Class ModifierButton

#Region "Class Properties"

        Private m_ButtonName As String = ""
        Private m_ModifierGroupButtonId As Guid = Guid.Empty
        Private m_ButtonId As Guid = Guid.Empty
        Private m_UniqueNo As Integer = 0

#End Region

#Region "Constructors"

        Public Sub New(ByVal Name As String, ByVal Id As Guid, ByVal BId As Guid, ByVal No As Integer)
            m_ButtonName = Name
            m_ModifierGroupButtonId = Id
            m_ButtonId = BId
            m_UniqueNo = No
        End Sub

#End Region

#Region "Public Property Declarations"

        Public Property ModifierGroupButtonId() As Guid
            Get
                Return m_ModifierGroupButtonId
            End Get
            Set(ByVal value As Guid)
                m_ModifierGroupButtonId = value
            End Set
        End Property

        Public Property ButtonId() As Guid
            Get
                Return m_ButtonId
            End Get
            Set(ByVal value As Guid)
                m_ButtonId = value
            End Set
        End Property

        Public Property ButtonName() As String
            Get
                Return m_ButtonName
            End Get
            Set(ByVal value As String)
                m_ButtonName = value
            End Set
        End Property

        ''' <summary>
        ''' 1-based position of the modifier in ModifierGroup.Modifiers; it tells apart unsaved
        ''' modifiers that all carry Guid.Empty as their id.
        ''' </summary>
        Public Property UniqueNo() As Integer
            Get
                Return m_UniqueNo
            End Get
            Set(ByVal value As Integer)
                m_UniqueNo = value
            End Set
        End Property

#End Region

    End Class

#End Region

#Region "Form Properties"
    ''' <summary>
    ''' These properties read and write the wizard session by string key, so other pages using the
    ''' same keys see the same objects.
    ''' </summary>
    Private ReadOnly Property ModifierGroup() As ModifierGroup
        Get
            Return Frame.GetSession(Of ModifierGroup)("ModifierGroupRef")
        End Get
    End Property
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property
    ''' <summary>
    ''' Replaced on every LoadButton call with an entry built from the modifier count and the group
    ''' id.
    ''' </summary>
    Private Property Tracking() As ButtonModifierButton
        Get
            Return Frame.GetSession(Of ButtonModifierButton)("Tracking")
        End Get
        Set(ByVal Value As ButtonModifierButton)
            Frame.WizardSession("Tracking") = Value
        End Set
    End Property
    ''' <summary>
    ''' Output for later pages: the entries whose IsActive differs from FlagOriginal, or Nothing
    ''' when nothing was clicked.
    ''' </summary>
    Private Property UpdateBtnModBtnList() As List(Of ButtonModifierButton)
        Get
            Return Frame.GetSession(Of List(Of ButtonModifierButton))("UpdateBtnModBtnList")
        End Get
        Set(ByVal Value As List(Of ButtonModifierButton))
            Frame.WizardSession("UpdateBtnModBtnList") = Value
        End Set
    End Property
    ''' <summary>
    ''' Rebuilt by LoadButton with one blank entry per row of the "Default" table, carrying only
    ''' ButtonId and ButtonModifierId.
    ''' </summary>
    Private Property UpdateBaseList() As List(Of ButtonModifierButton)
        Get
            Return Frame.GetSession(Of List(Of ButtonModifierButton))("UpdateBaseList")
        End Get
        Set(ByVal Value As List(Of ButtonModifierButton))
            Frame.WizardSession("UpdateBaseList") = Value
        End Set
    End Property
#End Region

#Region "Form Event Handlers"

    Private Sub ModifierGroupUpdateButtonSubscribers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        ' NextPage is set on load as well as on each entry, so it is already correct before the
        ' first WizardPageEnter.
        SetNextPage()
    End Sub

    Private Sub ModifierGroupUpdateButtonSubscribers_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        SetPropertiesFromResource()
        lblErrorMessage.Visible = False

        LoadData()

        SetNextPage()
        ' Form validation is switched on only when the user is on the path that turns the group
        ' off.
        If Not Frame.WizardSession("TurnOff") Is Nothing Then
            MustValidateForm = True
        End If
    End Sub

    Private Sub ModifierGroupUpdateButtonSubscribers_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave
        Dim lModifierButton As ButtonModifierButton

        If m_UpdateFlag = True Then
            UpdateBtnModBtnList = New List(Of ButtonModifierButton)()
            For Each lModifierButton In m_ButtonList
                ' Comparing with FlagOriginal means an entry clicked back to its original state is
                ' not passed on.
                If lModifierButton.IsActive <> lModifierButton.FlagOriginal Then
                    UpdateBtnModBtnList.Add(lModifierButton)
                End If
            Next
        Else
            UpdateBtnModBtnList = Nothing
        End If
    End Sub

#End Region

#Region "DataGrid Checkbox Event Handlers"

    ''' <summary>
    ''' Header check box handler; it sets every visible row and every list entry of the current
    ''' modifier to the header's state.
    ''' </summary>
    Private Sub dgvCheckBoxHeader_CheckBoxClicked(ByVal sender As Object, ByVal e As DataGridViewCheckBoxHeaderCellEventArgs)
        Dim ColumnIndex As Integer = CType(sender, DataGridViewCheckBoxHeaderCell).ColumnIndex
        Dim lValue As Boolean = False
        Dim lModifierButton As ButtonModifierButton
        Dim lDataGridRow As DataGridViewRow
        m_UpdateFlag = True
        If e.Checked Then
            lValue = True
        End If
        ' The grid cells are set directly, and the list entries are set separately in the next
        ' loop, so that both show the same state.
        For Each lDataGridRow In dgvButton.Rows
            lDataGridRow.Cells(ColumnIndex).Value = lValue
        Next
        For Each lModifierButton In m_ButtonList
            If lModifierButton.ModifierGroupButtonId = m_ModifierGroupButtonId And lModifierButton.UniqueNo = m_UniqueNo Then
                lModifierButton.IsActive = lValue
            End If
        Next
        ' RefreshEdit makes the cell that is being edited show the value just written, not its old
        ' edit value.
        dgvButton.RefreshEdit()
    End Sub

#End Region

#Region "DataGridView Event Handlers"

    Private Sub dgvButton_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvButton.CellClick
        Dim lModifierButton As ButtonModifierButton
        Dim lStatus As Boolean

        ' Column 6 is a fixed column index, so it depends on the column order generated from
        ' ButtonModifierButton's properties, not on the DisplayIndex set in LoadDataGrid.
        If e.ColumnIndex = 6 And e.RowIndex > -1 Then
            lStatus = True
            m_UpdateFlag = True
            ' The new state is the opposite of the value the cell holds when the click arrives:
            ' "True" gives False, and any other value gives True.
            If dgvButton.Rows(e.RowIndex).Cells("IsActive").Value.ToString = "True" Then
                lStatus = False
            End If

            m_ButtonModifierId = dgvButton.Rows(e.RowIndex).Cells("ButtonModifierId").Value
            m_ButtonId = dgvButton.Rows(e.RowIndex).Cells("ButtonId").Value

            For Each lModifierButton In m_ButtonList
                ' The entry is matched on modifier button, button and button modifier ids and the
                ' unique number, and only the first match is changed.
                If lModifierButton.ModifierGroupButtonId = m_ModifierGroupButtonId And lModifierButton.UniqueNo = m_UniqueNo And _
                    lModifierButton.ButtonId = m_ButtonId And lModifierButton.ButtonModifierId = m_ButtonModifierId Then
                    lModifierButton.IsActive = lStatus
                    Exit For
                End If
            Next

        End If
    End Sub
#End Region

#Region "Modifier Group Buttons Event Handler"

    Private Sub lstModifierButtons_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstModifierButtons.SelectedIndexChanged
        ' The guard skips the event while LoadData or a previous selection is rebinding;
        ' selectedindex is called late-bound on sender.
        If sender.selectedindex >= 0 And m_LoadingData = False Then
            m_LoadingData = True
            LoadDataGrid(lstModifierButtons.SelectedValue, CType(lstModifierButtons.SelectedItem, ModifierButton).UniqueNo)
            m_LoadingData = False
        End If
    End Sub


#End Region

#Region "Filter Button Function"

    ''' <summary>
    ''' Stores the key in member fields because the FindAll predicate ListById takes only the entry.
    ''' For example, ids (Guid.Empty, 2) returns only the entries of the second modifier, even if
    ''' the first modifier is also unsaved.
    ''' </summary>
    Private Function GetFilterList(ByVal ModifierGroupButtonId As Guid, ByVal No As Integer) As List(Of ButtonModifierButton)
        m_ModifierGroupButtonId = ModifierGroupButtonId
        m_UniqueNo = No
        Return m_ButtonList.FindAll(AddressOf ListById)
    End Function

    Private Function ListById(ByVal btn As ButtonModifierButton) As Boolean
        If btn.ModifierGroupButtonId = m_ModifierGroupButtonId And btn.UniqueNo = m_UniqueNo Then
            Return True
        Else : Return False
        End If
    End Function

#End Region

#Region "Form Population"

    Private Sub LoadData()
        ' Position counter: with three modifiers the items get UniqueNo 1, 2 and 3 in the order of
        ' ModifierGroup.Modifiers.
        Dim No As Integer = 0
        ' Setting DataSource below raises SelectedIndexChanged, so loading is flagged first and
        ' the grid is loaded once at the end.
        m_LoadingData = True
        Dim lModifierButton As ModifierGroupButton
        m_ModButtonList.Clear()

        m_ModButtonList = New List(Of ModifierButton)()
        For Each lModifierButton In ModifierGroup.Modifiers
            No += 1
            m_ModButtonList.Add(New ModifierButton(lModifierButton.ButtonName, lModifierButton.ID, lModifierButton.ButtonId, No))
        Next
        lstModifierButtons.DisplayMember = "ButtonName"
        lstModifierButtons.ValueMember = "ModifierGroupButtonId"
        lstModifierButtons.DataSource = m_ModButtonList

        m_ButtonList.Clear()

        LoadButton()

        ' Binding selects the first item, so the grid opens on the first modifier and the click
        ' handlers use its key.
        m_ModifierGroupButtonId = CType(lstModifierButtons.SelectedItems(0), ModifierButton).ModifierGroupButtonId
        m_UniqueNo = CType(lstModifierButtons.SelectedItems(0), ModifierButton).UniqueNo
        LoadDataGrid(m_ModifierGroupButtonId, m_UniqueNo)
        m_LoadingData = False
    End Sub

    ''' <summary>
    ''' Fills m_ButtonList from one dataset lookup by group id and resets the Tracking and
    ''' UpdateBaseList session entries.
    ''' </summary>
    Private Sub LoadButton()
        Dim ds As New DataSet
        Dim lMGB As New ButtonModifierButton
        Dim lModifierButton As ModifierButton
        Dim drButtonModifier, drButtonFound, dr As DataRow
        Tracking = New ButtonModifierButton(m_ModButtonList.Count, ModifierGroup.Id)
        ' For a group without an id, Tracking is still reset, but m_ButtonList stays empty and
        ' UpdateBaseList keeps its previous value.
        If ModifierGroup.Id = Guid.Empty Then
            Return
        End If
        ds = lMGB.GetButtonUsedByModifierGroup(ModifierGroup.Id)

        For Each lModifierButton In m_ModButtonList
            ' An unsaved modifier is offered every row of the "Default" table, while a saved one
            ' gets only the "Buttons" rows carrying its id. For example, with modifier 1 saved and
            ' matched by 2 rows, and modifier 2 unsaved with 3 default rows, m_ButtonList holds 2
            ' entries numbered 1 and 3 entries numbered 2.
            If lModifierButton.ModifierGroupButtonId = Guid.Empty Then
                For Each drButtonModifier In ds.Tables("Default").Rows
                    ' The displayed name joins the row's ButtonName and Type with a hyphen, and
                    ' the row's Status is passed in two argument positions.
                    m_ButtonList.Add(New ButtonModifierButton(drButtonModifier("ButtonName") & "-" & drButtonModifier("Type"), _
                                                        drButtonModifier("ButtonId"), _
                                                        lModifierButton.ModifierGroupButtonId, _
                                                        lModifierButton.ButtonId, _
                                                        drButtonModifier("ButtonModifierId"), _
                                                        drButtonModifier("Status"), _
                                                        True, _
                                                        lModifierButton.UniqueNo, _
                                                        drButtonModifier("Status")))
                Next
            Else

                For Each drButtonFound In ds.Tables("Buttons").Rows
                    If CType(drButtonFound("ModifierGroupButtonId"), Guid) = lModifierButton.ModifierGroupButtonId Then
                        m_ButtonList.Add(New ButtonModifierButton(drButtonFound("ButtonName") & "-" & drButtonFound("Type"), _
                                                            drButtonFound("ButtonId"), _
                                                            drButtonFound("ModifierGroupButtonId"), _
                                                            Guid.Empty, _
                                                            drButtonFound("ButtonModifierId"), _
                                                            drButtonFound("Status"), _
                                                            False, _
                                                            lModifierButton.UniqueNo, _
                                                            drButtonFound("Status")))
                    End If
                Next
            End If
        Next
        ' Clearing the old list first also empties it for anything else that still refers to it.
        If UpdateBaseList IsNot Nothing Then
            UpdateBaseList.Clear()
        End If
        UpdateBaseList = New List(Of ButtonModifierButton)()
        For Each dr In ds.Tables("Default").Rows
            UpdateBaseList.Add(New ButtonModifierButton("", _
                                                        dr("ButtonId"), _
                                                        Guid.Empty, _
                                                        Guid.Empty, _
                                                        dr("ButtonModifierId"), _
                                                        False, _
                                                        False, 0, False))
        Next

    End Sub

    ''' <summary>
    ''' The column names below must match ButtonModifierButton's property names, because the columns
    ''' are generated from the bound list.
    ''' </summary>
    Private Sub LoadDataGrid(ByVal ModifierGroupButtonId As Guid, ByVal No As Integer)
        dgvButton.DataSource = GetFilterList(ModifierGroupButtonId, No)
        With dgvButton
            .Columns("ModifierGroupButtonId").Visible = False
            .Columns("ButtonModifierId").Visible = False
            .Columns("ButtonId").Visible = False
            .Columns("IsActive").HeaderText = ""
            .Columns("IsActive").Width = 20
            .Columns("ButtonName").HeaderText = ""
            .Columns("ButtonName").ReadOnly = True
            .Columns("ButtonName").Width = 250
            .Columns("ModifierGroupId").Visible = False
            .Columns("ID").Visible = False
            .Columns("IsActive").DisplayIndex = 0
            .Columns("ButtonName").DisplayIndex = 1
            .Columns("mgbButtonId").Visible = False
            .Columns("IsAddNew").Visible = False
            .Columns("UniqueNo").Visible = False
            .Columns("FlagOriginal").Visible = False
        End With
        Dim dgAscCheckbox As DataGridViewCheckBoxHeaderCell
        Dim dg As DataGridViewColumn
        ' Each load replaces the IsActive header cell with a new check box header and attaches the
        ' header-click handler to that new cell.
        For Each dg In dgvButton.Columns
            If dg.Name.Equals("IsActive") Then
                dgAscCheckbox = New DataGridViewCheckBoxHeaderCell(HorizontalAlignment.Left)
                Using (dgAscCheckbox)
                    dg.HeaderCell = dgAscCheckbox
                    dgAscCheckbox.UpdateState(dgvButton, dg.Index)
                    AddHandler dgAscCheckbox.CheckBoxClicked, AddressOf dgvCheckBoxHeader_CheckBoxClicked
                End Using
            End If
        Next
    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Configures the NextPage property
    ''' </summary>
    Private Sub SetNextPage()
        ' The TurnOff session key chooses the page: when it is present, the wizard goes to
        ' ModifierGroupTurnOnOff, and otherwise to ModifierGroupSaveExit.
        If Not Frame.WizardSession("TurnOff") Is Nothing Then
            NextPage = GetType(ModifierGroupTurnOnOff)
        Else
            NextPage = GetType(ModifierGroupSaveExit)
        End If
    End Sub

    Private Sub SetPropertiesFromResource()
        Me.Title = "Set the buttons that will use this modifier group"
        ' The error text names the group and tells the user to uncheck every button that uses it
        ' before turning it off.
        lblErrorMessage.Text = String.Format("* You must uncheck all buttons that use '{0}' before attempting to turn it off.", ModifierGroup.Name)
        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, ModifierGroup.Name)
        Else
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, ModifierGroup.Name)
        End If
    End Sub

#End Region

#Region "ValidateForm"

    ''' <summary>
    ''' The label's visibility follows the result, and valid is True here, so the label stays
    ''' hidden.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim valid As Boolean = True

        lblErrorMessage.Visible = Not (valid)

        Return valid
    End Function

#End Region

End Class
