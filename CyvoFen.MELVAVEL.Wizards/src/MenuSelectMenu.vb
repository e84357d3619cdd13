' A wizard page that lists a concept's menus in a grid, filters them by name or number, adds new
' menus through a nested wizard, and picks one to copy or modify. The page shares state with other
' pages through the frame's wizard session under the keys "ConceptRef", "MenuRef" and
' "WizardMode", so the concept and mode must be stored before the page is entered. Entering the
' page rebuilds the grid from the concept's menus. Leaving the page, or double-clicking a row,
' writes the chosen menu back to "MenuRef": a new menu made from the selection in copy mode, or
' the existing menu in modify mode.
Option Explicit On
Option Infer Off
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell.Wizard
Imports WizardUtilities

<System.ComponentModel.ToolboxItem(False)> _
Public Class MenuSelectMenu
  Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region "Private read-only members"

  ''' <summary>
  ''' Each grid row reuses these two icon instances, which GetStateImage returns. They are disposed
  ''' only when the page itself is disposed.
  ''' </summary>
  Private m_secure_green_16x16 As New Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.Shields.secure_green_16x16)
  Private m_secure_yellow_16x16 As New Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.Shields.secure_yellow_16x16)

#End Region

#Region "Public Properties"

#Region "Managed Properties"

  Private ReadOnly Property Concept() As Concept
    Get
      Return Frame.GetSession(Of Concept)("ConceptRef")
    End Get
  End Property

  ''' <summary>
  ''' Setting this writes to the session so that later pages can read the chosen menu under
  ''' "MenuRef".
  ''' </summary>
  Private Property Menu() As Menu
    Get
      Return Frame.GetSession(Of Menu)("MenuRef")
    End Get
    Set(ByVal value As Menu)
      Frame.WizardSession("MenuRef") = value
    End Set
  End Property

  Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
    Get
      Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
    End Get
  End Property

#End Region

#End Region

#Region "Overrides"

#End Region

#Region "Event Overrides"

#End Region

#Region "Event Handlers"

  Private Sub MenuSelectMenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    Dock = DockStyle.Fill
  End Sub

  Private Sub MenuSelectMenu_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
    ' Clearing the search box resets any filter left from an earlier visit. Any change fires the
    ' filter handler, and an empty pattern such as LIKE '%%' matches every named row.
    SetPropertiesFromResources()
    CreateDataTable()
    txtSearchWords.Text = String.Empty
  End Sub

  Private Sub MenuSelectMenu_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
    ' With no menus loaded or no row selected there is no row to read, so the selected menu is left as it was.
    If Concept.Menus.Count <> 0 AndAlso dgvMenus.SelectedRows.Count <> 0 Then
      'Create the selected menu object.
      Select Case WizardMode

        ' Copy mode builds a new menu from the selected one. It then replaces the new menu's
        ' screens with the source menu's screens.
        Case WizardUtilities.WizardMode.WizardCopy
          'Alter by copying
          Menu = Concept.CreateMenu(Concept.Menus(dgvMenus.SelectedRows(0).Cells("MenuName").Value.ToString()))

          ' The source menu is looked up again by the name in the selected row's hidden-key-free
          ' "MenuName" cell.
          Dim altMenuScreens As NumberedObjectList(Of Screen) = Concept.Menus(dgvMenus.SelectedRows(0).Cells("MenuName").Value.ToString()).Screens

          Menu.Screens.Clear(True)
          For Each s As Screen In altMenuScreens
            Menu.Screens.Add(s)
          Next

        ' Modify mode stores the existing menu object, so later pages act on that menu directly.
        Case WizardUtilities.WizardMode.WizardModify
          'Alter modify existing menu without inserting a new menu object
          Menu = Concept.Menus(dgvMenus.SelectedRows(0).Cells("MenuName").Value.ToString())
      End Select

    End If
  End Sub

#End Region

#Region "Constructor(s)"

  Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.

  End Sub

#End Region

#Region "Private Methods"

  ''' <summary>
  ''' The nested wizard gets its own session, seeded only with the current concept, and starts at
  ''' the create page. If it is cancelled, nothing on this page changes.
  ''' </summary>
  Private Sub cmdAddMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAddMenu.Click

    Dim newMenuName As String = String.Empty

    Using addWizard As New AeroWizard()
      With addWizard
        .Title = "Add a Menu"
        .HeaderImage = CyvoFen.MELVAVEL.Wizards.Resources.Menu.Images.Menu_24x24
        .Frame.WizardSession.Add("ConceptRef", Concept)
        .Frame.Go(GetType(MenuSelectCreateAction))

        If .ShowDialog(ParentForm) = DialogResult.OK Then
          ' The new menu's name is read from the nested wizard's session, not from this page's
          ' session.
          newMenuName = .Frame.GetSession(Of Menu)("MenuRef").Name
          Concept.LoadMenus(False)
          CreateDataTable()
          ' Putting the new name in the search box narrows the rebuilt grid to the menu just
          ' added.
          txtSearchWords.Text = newMenuName
        End If

      End With
    End Using

  End Sub

  Private Sub txtSearchWords_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtSearchWords.TextChanged
    ' Any exception from building or applying the filter is swallowed, so the previous filter
    ' stays in place.
    Try

      Dim searchNumber As Integer
      If Integer.TryParse(txtSearchWords.Text, searchNumber) Then
        ' Numeric text also matches an exact menu number. For example, "12" shows "Menu12" and the
        ' menu numbered 12.
        CType(dgvMenus.DataSource, DataView).RowFilter = String.Format("(MenuName LIKE '%{0}%' OR MenuNumber = '{0}') ", StringUtilities.GetSQLSafeString(txtSearchWords.Text))
      Else
        CType(dgvMenus.DataSource, DataView).RowFilter = String.Format("MenuName LIKE '%{0}%' ", StringUtilities.GetSQLSafeString(txtSearchWords.Text))
      End If

    Catch ex As Exception
      'Do nothing. Don't get hung up on validation with this panel. The filter is simple.
    End Try
  End Sub

  Private Sub dgvMenus_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMenus.CellDoubleClick
    ' Header cells report RowIndex -1 and are ignored.
    If e.RowIndex > -1 Then

      'Create the selected menu object.
      Select Case WizardMode

        Case WizardUtilities.WizardMode.WizardCopy
          'Alter by copying

          Menu = Concept.CreateMenu(Concept.Menus(dgvMenus.SelectedRows(0).Cells("MenuName").Value.ToString()))
          Frame.Go(SetNextPage())

        Case WizardUtilities.WizardMode.WizardModify
          'Alter modify existing menu without inserting a new menu object

          Menu = Concept.Menus(dgvMenus.SelectedRows(0).Cells("MenuName").Value.ToString())
          Frame.Go(SetNextPage())

      End Select

    End If
  End Sub

  ''' <summary>
  ''' Rebuilds the grid from scratch each time. It releases the old view and table, reloads the
  ''' concept's menus, and binds a fresh view. The grid columns configured below exist only because
  ''' they are generated from this table's column names.
  ''' </summary>
  Private Sub CreateDataTable()

    Dim dt As DataTable = New DataTable()
    ' reload since grid could have been modified
    If dgvMenus.DataSource IsNot Nothing Then
      CType(dgvMenus.DataSource, DataView).Table.Dispose()
      CType(dgvMenus.DataSource, DataView).Table = Nothing
      CType(dgvMenus.DataSource, DataView).Dispose()
      dgvMenus.DataSource = Nothing
    End If

    With dt.Columns
      .Add("MenuEnabledImage", GetType(System.Drawing.Image))
      .Add("MenuId", GetType(Guid))
      .Add("MenuName")
      .Add("MenuDescription")
      .Add("MenuNumber", GetType(Integer))
    End With

    Concept.LoadMenus(False)

    For Each m As Menu In Concept.Menus
      dt.Rows.Add(GetStateImage(m.Disabled), m.ID, m.Name, m.Description, m.Number)
    Next

    ' Binding a DataView, not the table itself, is what lets the search handler cast the data
    ' source back and set RowFilter.
    dgvMenus.DataSource = New DataView(dt)

    With dgvMenus
      .Columns("MenuEnabledImage").HeaderText = String.Empty
      .Columns("MenuEnabledImage").ReadOnly = True
      ' The width fits the 16x16 shield icon.
      .Columns("MenuEnabledImage").Width = 18
      .Columns("MenuId").Visible = False
      .Columns("MenuId").ReadOnly = True
      .Columns("MenuName").HeaderText = "Menu Name"
      .Columns("MenuName").ReadOnly = True
      .Columns("MenuDescription").HeaderText = "Menu Description"
      .Columns("MenuDescription").ReadOnly = True
      .Columns("MenuDescription").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
      .Columns("MenuNumber").ReadOnly = True
      .Columns("MenuNumber").HeaderText = "Number"
    End With

  End Sub

  Private Sub SetPropertiesFromResources()

    ' Modes other than copy and modify leave the titles unchanged.
    Select Case WizardMode

      Case WizardUtilities.WizardMode.WizardCopy
        Title = "Select the menu you want to copy"
        HeaderTitle = "Adding a menu"
      Case WizardUtilities.WizardMode.WizardModify
        Title = "Select the menu you want to manage"
        HeaderTitle = "Managing a menu"

    End Select

    ' The shared description format is filled with the word "menu".
    cmdAddMenu.Description = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.CmdAddObjectDescription, "menu")
    cmdAddMenu.Image = CyvoFen.MELVAVEL.Wizards.Resources.Menu.Images.Menu_Green_Add_48x48

  End Sub

  ''' <summary>
  ''' Disabled menus show the yellow shield and enabled menus show the green one.
  ''' </summary>
  Private Function GetStateImage(ByVal blnDisabled As Boolean) As Bitmap
    If blnDisabled Then
      Return m_secure_yellow_16x16
    End If
    Return m_secure_green_16x16
  End Function

  ''' <summary>
  ''' Chooses the page to go to after a double-click. With no menus it goes to the create page.
  ''' Otherwise copy mode goes to name entry, and every other mode goes to the manage page.
  ''' </summary>
  Private Function SetNextPage() As System.Type

    If Concept.Menus.Count = 0 Then
      'Go directly to the create menu page
      Return GetType(MenuSelectCreateAction)
    Else

      Select Case WizardMode
        Case WizardUtilities.WizardMode.WizardCopy
          'If there are menus then wizard needs to decide what to do next.
          Return GetType(MenuEnterName)
        Case Else
          Return GetType(MenuSelectManageAction)
      End Select

    End If

  End Function

#End Region

  ''' <summary>
  ''' Releases the shared icon bitmaps, which the grid rows referenced for the page's whole
  ''' lifetime.
  ''' </summary>
  Private Sub MenuSelectMenu_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
    m_secure_green_16x16.Dispose()
    m_secure_yellow_16x16.Dispose()
  End Sub

End Class
