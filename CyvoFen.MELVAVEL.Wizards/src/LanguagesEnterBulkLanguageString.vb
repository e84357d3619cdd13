Imports TorreTo.Shell.Wizard
Imports TorreTo.Shell.Localization
Imports CyvoFen.MELVAVEL
Imports CyvoFen.MELVAVEL.DataObjects
Imports Cyvofen.MELVAVEL.Wizards.ExceptionSupport
Imports TorreTo.Data.DataAccess

''' <summary>
''' Base wizard page for typing one translated name per object into a grid. Subclasses fill the grid
''' in LoadData and choose the following page in SetNextPage. The translated text is always read
''' from the grid's last column, so every subclass must add the language column last.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class LanguagesEnterBulkLanguageString
    Inherits WizardPage

    Protected m_AdvancedSearchForm As LanguageAdvancedSearchForm = Nothing

    Protected ReadOnly Property Concept() As CyvoFen.MELVAVEL.DataObjects.Concept
        Get
            Return Frame.GetSession(Of CyvoFen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
    End Property


    Protected Property Language() As CyvoFen.MELVAVEL.DataObjects.Language
        Get
            Return Frame.GetSession(Of CyvoFen.MELVAVEL.DataObjects.Language)("LanguageRef")
        End Get

        Set(ByVal Value As CyvoFen.MELVAVEL.DataObjects.Language)
            ' The language is kept in the wizard session rather than on this page, so the other
            ' wizard pages see the same object.
            Frame.WizardSession.Item("LanguageRef") = Value
        End Set
    End Property

    Protected ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    Protected Sub LanguagesEnterBulkLanguageString_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub


    ''' <summary>
    ''' SetPropertiesFromResources and LoadData both read Language and Concept from the session, so
    ''' these must be set before the page is entered. SetNextPage runs after the grid is built.
    ''' </summary>
    Protected Sub LanguagesEnterBulkLanguageString_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) _
         Handles Me.WizardPageEnter
        SetPropertiesFromResources()
        LoadData()
        SetNextPage()
    End Sub

    Protected Sub LanguagesEnterBulkLanguageString_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) _
        Handles Me.WizardPageLeave
        Dim KeyString As String = String.Empty
        Dim CurrentRow As DataGridViewRow
        Dim CurrentLanguageString As CyvoFen.MELVAVEL.DataObjects.LanguageString

        ' Remove any filter so that we don't miss any records due to filtering
        DirectCast(dgvSearchResults.DataSource, DataView).RowFilter = String.Empty

        ' Just need to process the datagridview results, since we're using the same column(s) for data entry on all pages.
        For Each CurrentRow In dgvSearchResults.Rows
            ' The key has the form "{ObjectId}.Name". It must match the key the subclasses use
            ' when seeding strings in copy mode, or the same name is added twice under different
            ' keys.
            KeyString = CurrentRow.Cells("ObjectId").Value.ToString & ".Name"
            ' If the languagestring for this object for this language does NOT exist, get the new text from the datagridview
            If Not Language.Strings.ContainsKey(KeyString) Then
                ' Only add it if the Name is not empty, since we don't want to add an empty text string to the languagestrings collection.
                If Not (CurrentRow.Cells(dgvSearchResults.Columns.Count - 1).Value.ToString.Trim = String.Empty) Then
                    CurrentLanguageString = New LanguageString(CType(CurrentRow.Cells("ObjectId").Value, Guid), _
                                                               Language.ID, _
                                                               "Name", _
                                                               CurrentRow.Cells(dgvSearchResults.Columns.Count - 1).Value.ToString)

                    Language.Strings.Add(KeyString, CurrentLanguageString)
                End If
            Else
                ' An existing string is overwritten even when the cell is blank. Clearing a cell
                ' therefore leaves an empty entry rather than removing the entry.
                Language.Strings.Item(KeyString).Text = CurrentRow.Cells(dgvSearchResults.Columns.Count - 1).Value.ToString
            End If
        Next

        ' The search window is disposed when the page is left, so the next click creates a new
        ' window.
        If Not m_AdvancedSearchForm Is Nothing Then
            m_AdvancedSearchForm.Dispose()
            m_AdvancedSearchForm = Nothing
        End If
    End Sub

    Private Sub txtSearchWords_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchWords.TextChanged
        ApplyFilter()
    End Sub

    Protected Overridable Sub lnkAdvancedSearch_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdvancedSearch.LinkClicked
        ' Only one visible search window is allowed. A window that was closed or hidden is
        ' replaced by a new one.
        If m_AdvancedSearchForm Is Nothing OrElse Not m_AdvancedSearchForm.Visible Then
            m_AdvancedSearchForm = New LanguageAdvancedSearchForm(Concept, txtSearchWords.Text, LanguageAdvancedSearchForm.TranslationType.DeployableObject)
            m_AdvancedSearchForm.Location = ParentForm.Location
            m_AdvancedSearchForm.Show(Me.ParentForm)

            AddHandler m_AdvancedSearchForm.FilterChanged, AddressOf ApplyFilter
        End If

    End Sub

    Private Sub dgvSearchResults_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
     Handles dgvSearchResults.CellClick, dgvSearchResults.CellDoubleClick
        ' A click on the column header gives a RowIndex of -1, which is ignored.
        If e.RowIndex >= 0 Then
            ' Set the current cell to the language column for this row
            dgvSearchResults.CurrentCell = dgvSearchResults.Rows(e.RowIndex).Cells(dgvSearchResults.ColumnCount - 1)
            dgvSearchResults.BeginEdit(True)
        End If

    End Sub

    Protected Overridable Sub SetPropertiesFromResources()
        If (WizardMode = WizardUtilities.WizardMode.WizardModify) Then
            HeaderTitle = String.Format("Managing '{0}'", Language.Name)
        Else
            HeaderTitle = String.Format("Adding '{0}'", Language.Name)
        End If
    End Sub

    Protected Overridable Sub LoadData()
    End Sub

    Protected Overridable Sub SetNextPage()
    End Sub

    ''' <summary>
    ''' An exception from an invalid filter expression is swallowed here, so a bad search never
    ''' stops the user typing.
    ''' </summary>
    Protected Sub ApplyFilter(ByVal NewFilter As String)
        If Not dgvSearchResults.DataSource Is Nothing Then
            Try
                CType(dgvSearchResults.DataSource, DataView).RowFilter = NewFilter
            Catch ex As Exception

            End Try
        End If

    End Sub

    Protected Overridable Sub ApplyFilter()
        If Not dgvSearchResults.DataSource Is Nothing Then
            ' The typed text is matched as a substring in any of three columns. For example,
            ' "burg" gives "ObjectName LIKE '%burg%' OR ObjectDescription LIKE '%burg%' OR
            ' ProjectName LIKE '%burg%'".
            ApplyFilter(String.Format("ObjectName LIKE '%{0}%' OR ObjectDescription LIKE '%{0}%' OR ProjectName LIKE '%{0}%' ", StringUtilities.GetSQLSafeString(txtSearchWords.Text)))

        End If

    End Sub

End Class

#Region "Option Statements"
#End Region

#Region "Imports Statements"
#End Region

#Region "Partial Class - LanguagesEnterBulkLanguageString"
''' <summary>
''' Bulk entry page for menu names. Menus are the first object kind in the chain of pages.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Public Class LanguagesEnterBulkLanguageStringMenu
    Inherits LanguagesEnterBulkLanguageString

#Region "Event Handlers"
#End Region

#Region "Shared Methods"
#End Region

#Region "Methods - Public"
#End Region

#Region "Methods - Protected"

    Protected Overrides Sub SetPropertiesFromResources()
        MyBase.SetPropertiesFromResources()

        Title = "Assign a new menu name for each language"
        lblSearch.Text = Resources.Languages.Text.LanguagesEnterBulkLanguages_lblSearchMenu
    End Sub


    ''' <summary>
    ''' This runs on every page enter, so the grid is rebuilt from the concept each time. Text typed
    ''' earlier only survives through Language.Strings, which is saved on leave.
    ''' </summary>
    Protected Overrides Sub LoadData()
        Dim dt As New DataTable
        Dim CurrentMenu As CyvoFen.MELVAVEL.DataObjects.Menu
        Dim KeyString As Object
        Dim CurrentLanguageString As CyvoFen.MELVAVEL.DataObjects.LanguageString

        ' If there is already a datasource assigned to the datagridview to, get rid of it
        If Not dgvSearchResults.DataSource Is Nothing Then
            ' The old view is disposed before the new table replaces it.
            DirectCast(dgvSearchResults.DataSource, DataView).Dispose()
            dgvSearchResults.DataSource = Nothing
        End If

        ' Create the columns for a dataview that will be used as the datasource for the datagridview.
        With dt.Columns
            .Add("ObjectId", GetType(Guid))
            .Add("ObjectName")
            .Add("ObjectDescription")
            .Add("ProjectName")
            .Add("ProjectId", GetType(Guid))
            ' This column must stay last because the base class reads the translated text from the
            ' last column. Its name is the language name, which is also the header the user sees.
            .Add(Me.Language.Name)
        End With
        ' Load the menus for the current concept
        Concept.LoadMenus(False)

        ' Loop through the menus, putting them into the table.
        For Each CurrentMenu In Concept.Menus.GetActive

            ' Add the cell for the menu NAME if we're in 'copy' mode and the languagestring record does not exist
            ' Add the NAME to the languagestring collection if it does not already exist. If it already 
            ' exists, we leave it so as not to overwrite changes if it already exists for a COPY.
            If WizardMode = WizardUtilities.WizardMode.WizardCopy Then
                KeyString = CurrentMenu.ID.ToString & ".Name"
                If Not Me.Language.Strings.ContainsKey(CStr(KeyString)) Then
                    CurrentLanguageString = New LanguageString(CurrentMenu.ID, Me.Language.ID, "Name", CurrentMenu.Name)
                    Me.Language.Strings.Add(CStr(KeyString), CurrentLanguageString)
                End If
            End If

            ' Create the row
            If Me.Language.Strings.ContainsKey(CurrentMenu.ID.ToString & ".Name") Then
                ' The language cell is prefilled from the string this language holds for the menu,
                ' the one the cell is written back to on leave, if one exists. Otherwise it starts
                ' empty, and an empty cell is not added on leave.
                dt.Rows.Add(CurrentMenu.ID, CurrentMenu.Name, CurrentMenu.Description, CurrentMenu.Project.Name, CurrentMenu.Project.ID, Me.Language.Strings.Item(CurrentMenu.ID.ToString & ".Name").Text)
            Else
                dt.Rows.Add(CurrentMenu.ID, CurrentMenu.Name, CurrentMenu.Description, CurrentMenu.Project.Name, CurrentMenu.Project.ID, String.Empty)
            End If
        Next

        With dgvSearchResults
            ' Create the dataview to assign to the grid.
            .DataSource = New DataView(dt)

            ' set column widths, headers and visibility.
            .Columns("ObjectId").Visible = False
            ' The original name column is headed with the concept's default language so the user
            ' can see which language they are translating from.
            .Columns("ObjectName").HeaderText = Concept.DefaultLanguage.Name
            .Columns("ObjectName").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells

            .Columns("ObjectDescription").HeaderText = "Description"
            .Columns("ObjectDescription").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            .Columns("ProjectName").HeaderText = "Project"
            .Columns("ProjectName").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells

            .Columns("ProjectId").Visible = False

            .Columns(Me.Language.Name).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells

        End With 'dgvSearchResults

    End Sub

    ''' <summary>
    ''' The page order is screens, buttons, coupons, items, then save. Any kind with no active
    ''' objects is skipped, and the last branch applies when none of the four kinds has any.
    ''' </summary>
    Protected Overrides Sub SetNextPage()
        If Concept.Screens.GetActive.Count > 0 Then
            NextPage = GetType(LanguagesEnterBulkLanguageStringScreen)
        Else
            If Concept.Buttons.GetActive.Count > 0 Then
                NextPage = GetType(LanguagesEnterBulkLanguageStringButton)
            Else
                If Concept.Coupons.GetActive.Count > 0 Then
                    NextPage = GetType(LanguagesEnterBulkLanguageStringCoupon)
                Else
                    If Concept.Items.GetActive.Count > 0 Then
                        NextPage = GetType(LanguagesEnterBulkLanguageStringItem)
                    Else
                        ' If we get here, then we have no screens, buttons, coupons or items.
                        NextPage = GetType(LanguagesSaveExit)
                    End If
                End If
            End If
        End If
    End Sub

#End Region

#Region "Methods - Private"

#End Region

End Class
#End Region
