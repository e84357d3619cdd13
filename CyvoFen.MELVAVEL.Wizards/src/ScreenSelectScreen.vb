' Lists the concept's screens in a grid, narrows them as the user types, and on a double-click
' stores the chosen screen in the wizard session. It then either finishes the wizard or moves on
' to ScreenSelectModifyAction. The properties below are thin wrappers over Frame.WizardSession
' keys, so whatever they write is seen by the other wizard pages. Each time the page is entered it
' decides whether to restrict results to one screen type, sets its captions, and then rebuilds the
' grid with LoadData before ApplyFilter. The add button runs a nested wizard, reloads the grid and
' narrows it to the new screen's name.
Imports Cyvofen.MELVAVEL.DataObjects
Imports WizardUtilities
Imports TorreTo.Shell.Wizard
Imports TorreTo.Shell
Imports System.Windows.Forms
Imports System.Collections
Imports System.Drawing

Partial Public Class ScreenSelectScreen
    
#Region " Properties "
    ''' <summary>
    ''' Reads and writes go straight to the session under "ConceptRef", so there is no local copy to
    ''' get out of step with other pages.
    ''' </summary>
    Private Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
        Set(ByVal value As Concept)
            Frame.WizardSession("ConceptRef") = value
        End Set
    End Property

    ''' <summary>
    ''' Set on double-click. In copy mode it holds the result of Concept.CreateScreen rather than
    ''' the screen picked in the grid.
    ''' </summary>
    Private Property Screen() As DataObjects.Screen
        Get
            Return Frame.GetSession(Of DataObjects.Screen)("ScreenRef")
        End Get
        Set(ByVal value As DataObjects.Screen)
            Frame.WizardSession("ScreenRef") = value
        End Set
    End Property

    Private Property WizardMode() As WizardMode
        Get
            Return Frame.GetSession(Of WizardMode)("WizardMode")
        End Get
        Set(ByVal value As WizardMode)
            Frame.WizardSession("WizardMode") = value
        End Set
    End Property

    ''' <summary>
    ''' Whether the "ScreenType" key is present when the page is entered decides whether results are
    ''' limited to that type.
    ''' </summary>
    Private Property ScreenType() As DataObjects.Screen.ScreenTypes
        Get
            Return Frame.GetSession(Of DataObjects.Screen.ScreenTypes)("ScreenType")
        End Get
        Set(ByVal value As DataObjects.Screen.ScreenTypes)
            Frame.WizardSession("ScreenType") = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' One bitmap per shield state, shared by every grid row and released in the Disposed handler.
    ''' </summary>
    Private m_secure_green_16x16 As New Bitmap(Resources.Shields.secure_green_16x16)
    Private m_secure_yellow_16x16 As New Bitmap(Resources.Shields.secure_yellow_16x16)
    ''' <summary>
    ''' Non-modeless advanced search window, created on demand and disposed when the page is left.
    ''' </summary>
    Private m_AdvancedSearchForm As ScreenAdvancedSearchForm = Nothing
    Private m_CurrentPriceTierId As Guid = Guid.Empty
    ''' <summary>
    ''' True when the caller supplied a screen type; it adds "ScreenType = n" to the row filter and
    ''' passes the type to the advanced search.
    ''' </summary>
    Private m_EnforceScreenType As Boolean = False
    ''' <summary>
    ''' Remembers that this page wrote ScreenType = 0 itself, so a later visit does not take that 0
    ''' as a caller-supplied type.
    ''' </summary>
    Private m_NoFilter As Boolean = False

#Region " Form "

#Region " Form Events "

    Private Sub ScreenSelectScreen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dock = DockStyle.Fill
    End Sub

    Private Sub ScreenSelectScreen_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        ' Trace: on the first entry with no key, ScreenType is written as 0, which creates the
        ' key, and m_NoFilter becomes True. On a return visit the key now exists, but m_NoFilter
        ' keeps the page on the unfiltered branch.
        If Not Frame.WizardSession.Contains("ScreenType") OrElse m_NoFilter Then
            ScreenType = 0
            m_EnforceScreenType = False
            m_NoFilter = True
        Else
            m_EnforceScreenType = True
            m_NoFilter = False
        End If
        ' Captions depend on WizardMode. LoadData must run before ApplyFilter because the filter
        ' is set on the DataView that LoadData binds.
        SetPropertiesFromResource()

        LoadData()
        ApplyFilter()

    End Sub

    ''' <summary>
    ''' Closing the search window here keeps it from staying open over later wizard pages.
    ''' </summary>
    Private Sub ScreenSelectScreen_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave
        If Not m_AdvancedSearchForm Is Nothing Then
            m_AdvancedSearchForm.Dispose()
            m_AdvancedSearchForm = Nothing
        End If
    End Sub

#End Region

#Region " Form Control Events "

    ''' <summary>
    ''' Each keystroke only reapplies the row filter to the existing view; no data is reloaded.
    ''' </summary>
    Private Sub txtSearchWords_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchWords.TextChanged
        ApplyFilter()

    End Sub

    Private Sub cmdAddScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddScreen.Click

        Dim l_ScreenName As String = String.Empty
        ' The nested wizard has its own session, so the concept, type and mode are copied in by
        ' key.
        Using wizard As New TorreTo.Shell.Wizard.AeroWizard
            With wizard

                .Title = "Add a screen"
                .HeaderImage = Resources.Screens.Images.Screen

                .Frame.WizardSession.Add("ConceptRef", Concept)
                .Frame.WizardSession.Add("ScreenType", ScreenType)  'pass in the selected screen type to the screen wizard
                .Frame.WizardSession.Add("WizardMode", WizardMode.WizardAdd)

                ' The add wizard starts at the ScreenSelectType page.
                .Frame.Go(GetType(ScreenSelectType))

                If wizard.ShowDialog(Me.ParentForm) = Windows.Forms.DialogResult.OK Then
                    ' "LaunchDesigner" is set by the nested wizard and is read only after it
                    ' returns OK.
                    If .Frame.WizardSession("LaunchDesigner") = True Then
                        Using designer As New Designers.ScreenDesigner
                            designer.Concept = Me.Concept
                            designer.Screen = .Frame.GetSession(Of DataObjects.Screen)("ScreenRef")
                            designer.ShowDialog(Me)
                        End Using
                    End If

                    ' The new screen's name becomes the search text, so the grid narrows to that
                    ' screen.
                    l_ScreenName = .Frame.GetSession(Of DataObjects.Screen)("ScreenRef").Name

                    With Concept
                        ' The screens are reloaded so the newly added screen appears in the
                        ' rebuilt table.
                        .LoadScreens(False)
                        LoadData()
                        txtSearchWords.Text = l_ScreenName
                        ' TextChanged fires only when the text actually differs, so this call
                        ' still filters when the box already held the same name.
                        ApplyFilter()
                    End With
                End If

            End With
        End Using

    End Sub

    Private Sub lnkAdvancedSearch_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdvancedSearch.LinkClicked
        ' Only one window is kept. A new one is made if none exists or the user has hidden the
        ' previous one.
        If m_AdvancedSearchForm Is Nothing OrElse Not m_AdvancedSearchForm.Visible Then
            ' The enforce flag and type are passed so the advanced search is limited to the same
            ' type; otherwise it gets False and 0.
            If m_EnforceScreenType Then
                m_AdvancedSearchForm = New ScreenAdvancedSearchForm(Concept, txtSearchWords.Text, True, ScreenType)
            Else
                m_AdvancedSearchForm = New ScreenAdvancedSearchForm(Concept, txtSearchWords.Text, False, 0)
            End If
            m_AdvancedSearchForm.Location = Me.ParentForm.Location
            m_AdvancedSearchForm.Show(Me.ParentForm)

            ' Filter changes raised by the advanced form re-filter this page's grid.
            AddHandler m_AdvancedSearchForm.FilterChanged, AddressOf ApplyFilter
        End If

    End Sub

    Private Sub dgvSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchResults.CellDoubleClick
        Dim row As DataGridViewRow

        ' Header clicks report RowIndex -1 and are ignored.
        If e.RowIndex >= 0 Then
            row = dgvSearchResults.Rows(e.RowIndex)

            ' The row's type replaces the session's ScreenType, since it is needed to index
            ' Concept.Screens below.
            Me.ScreenType = CInt(row.Cells("ScreenType").Value)

            If WizardMode = WizardUtilities.WizardMode.WizardCopy Then
                ' Screens are looked up by type, then by ID. The ScreenId cell holds the ID as
                ' text, so it is parsed back into a Guid.
                Me.Screen = Concept.CreateScreen(Concept.Screens(ScreenType)(New Guid(row.Cells("ScreenId").Value.ToString)))
            Else
                Me.Screen = Concept.Screens(ScreenType)(New Guid(row.Cells("ScreenId").Value.ToString))
            End If

            ' Once a screen is chosen the search window is no longer needed.
            If Not m_AdvancedSearchForm Is Nothing AndAlso Not m_AdvancedSearchForm.IsDisposed Then
                m_AdvancedSearchForm.Hide()
                m_AdvancedSearchForm.Dispose()
            End If

            ' Design mode ends the wizard here; the other modes continue to the action page.
            If WizardMode = WizardUtilities.WizardMode.WizardDesign Then
                Frame.Finish()
            Else
                Frame.Go(GetType(ScreenSelectModifyAction))
            End If
        End If

    End Sub

#End Region

#End Region

#Region " Methods "

    ''' <summary>
    ''' Rebuilds the table on every call. Each included screen gives one base row with ScreenTierId
    ''' = Guid.Empty, plus one row per tier that has tiered buttons. Example: a screen whose tier
    ''' group has three tiers, two of them with buttons, gives three rows. Only the base row passes
    ''' ApplyFilter, which requires ScreenTierId = Guid.Empty. Columns other than EnabledImage are
    ''' added without a type.
    ''' </summary>
    Private Sub LoadData()

        Dim enabledImage As Image = Nothing
        Dim IncludeScreen As Boolean
        Dim dvScreenList As DataView
        Dim dtScreenList As New DataTable

        With dtScreenList
            .Columns.Add("EnabledImage", GetType(Bitmap))
            .Columns.Add("ScreenName")
            .Columns.Add("ScreenId")
            .Columns.Add("ScreenDescription")
            .Columns.Add("ScreenType")
            .Columns.Add("ScreenTypeName")
            .Columns.Add("ProjectId")
            .Columns.Add("ProjectName")
            .Columns.Add("DailySpecial")
            .Columns.Add("ScreenTierId")
            .Columns.Add("HasTiers")
        End With

        With Concept
            .LoadScreens(False)
            .LoadProjects(False)


            For Each Screen As DataObjects.Screen In .Screens

                IncludeScreen = True
                ' Site screens are left out only in design mode.
                If Screen.IsSiteScreen AndAlso WizardMode = WizardUtilities.WizardMode.WizardDesign Then
                    IncludeScreen = False
                End If

                If IncludeScreen Then
                    'If this is a disabled screen, change the image to store the disabled image
                    If Screen.Disabled Then
                        enabledImage = m_secure_yellow_16x16
                    Else
                        enabledImage = m_secure_green_16x16
                    End If

                    ' For the base row, HasTiers is True when the screen has any tiered buttons at
                    ' all.
                    dtScreenList.Rows.Add(enabledImage, _
                                    Screen.Name, _
                                    Screen.ID, _
                                    Screen.Description, _
                                    CInt(Screen.ScreenType), _
                                    Screen.ScreenType.ToString, _
                                    Screen.Project.ID, _
                                    Screen.Project.Name, _
                                    Screen.IsDailySpecial, _
                                    Guid.Empty, _
                                    Screen.TieredScreenButtons.Count > 0)
                    'Add a row for each tier that has buttons also 
                    If Not Screen.ScreenTierGroupId = Guid.Empty Then
                        ' Tier rows repeat the screen's data but carry the tier's ID and HasTiers
                        ' = True.
                        For Each tier As ScreenTier In Screen.ScreenTierGroup.ScreenTiers
                            If Screen.TieredScreenButtonsForTier(tier.ID).Count > 0 Then
                                dtScreenList.Rows.Add(enabledImage, _
                                    Screen.Name, _
                                    Screen.ID, _
                                    Screen.Description, _
                                    CInt(Screen.ScreenType), _
                                    Screen.ScreenType.ToString, _
                                    Screen.Project.ID, _
                                    Screen.Project.Name, _
                                    Screen.IsDailySpecial, _
                                    tier.ID, _
                                    True)
                            End If
                        Next
                    End If
                End If
            Next
        End With

        dvScreenList = New DataView(dtScreenList)

        ' Binding the view generates grid columns named after the table columns, which the lookups
        ' below rely on.
        dgvSearchResults.DataSource = dvScreenList

        With dgvSearchResults
            .Columns("ScreenName").HeaderText = "Name"
            .Columns("ScreenId").Visible = False
            .Columns("EnabledImage").HeaderText = ""
            .Columns("EnabledImage").ReadOnly = True
            .Columns("EnabledImage").Width = 18
            .Columns("ScreenDescription").HeaderText = "Description"
            .Columns("ScreenDescription").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns("ScreenType").Visible = False
            .Columns("ScreenTypeName").HeaderText = "Type"
            .Columns("ProjectId").Visible = False
            .Columns("ProjectName").HeaderText = "Project"
            .Columns("DailySpecial").HeaderText = "Daily Special"
            .Columns("ScreenTierId").Visible = False
            .Columns("HasTiers").HeaderText = "Has Tiers"
        End With
    End Sub

    ''' <summary>
    ''' Builds the row filter. The search text goes through GetSQLSafeString before being placed
    ''' inside quotes. Example: text "menu" with an enforced type 2 gives "(ScreenName LIKE '%menu%'
    ''' OR ScreenDescription LIKE '%menu%' OR ProjectName LIKE '%menu%') AND ScreenTierId =
    ''' '&lt;Guid.Empty&gt;' AND ScreenType = 2".
    ''' </summary>
    Private Sub ApplyFilter()

        If Not m_EnforceScreenType Then
            ApplyFilter(String.Format("(ScreenName LIKE '%{0}%' OR ScreenDescription LIKE '%{0}%' OR ProjectName LIKE '%{0}%') AND ScreenTierId = '{1}'", StringUtilities.GetSQLSafeString(txtSearchWords.Text), Guid.Empty))
        Else
            ApplyFilter(String.Format("(ScreenName LIKE '%{0}%' OR ScreenDescription LIKE '%{0}%' OR ProjectName LIKE '%{0}%') " & _
                " AND ScreenTierId = '{1}' AND ScreenType = {2}", StringUtilities.GetSQLSafeString(txtSearchWords.Text), Guid.Empty, Convert.ToInt32(ScreenType)))
        End If

    End Sub

    ''' <summary>
    ''' Does nothing until LoadData has bound a DataView. Exceptions from assigning the expression
    ''' are caught and not reported, so typing never raises an error.
    ''' </summary>
    Private Sub ApplyFilter(ByVal NewFilter As String)
        If Not dgvSearchResults.DataSource Is Nothing Then
            Try
                DirectCast(dgvSearchResults.DataSource, DataView).RowFilter = NewFilter
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Sets the title and Add button visibility for the three listed modes; any other mode leaves
    ''' them unchanged.
    ''' </summary>
    Private Sub SetPropertiesFromResource()
        lblHeaderText.Text = "Search by screen name, description, type, or project"

        Select Case WizardMode
            Case WizardUtilities.WizardMode.WizardCopy
                Me.Title = "Select the screen you want to copy"
                cmdAddScreen.Visible = False
            Case WizardUtilities.WizardMode.WizardDesign
                Me.Title = "Select the screen you want to design"
                cmdAddScreen.Visible = True
            Case WizardUtilities.WizardMode.WizardModify
                Me.Title = "Select the screen you want to manage"
                cmdAddScreen.Visible = True
        End Select

        cmdAddScreen.Image = Resources.Screens.Images.Screen_Green_Add
        cmdAddScreen.Description = String.Format(Resources.Generic.Text.CmdAddObjectDescription, "screen")

    End Sub

#End Region

    ''' <summary>
    ''' Releases the two bitmaps created by the field initializers.
    ''' </summary>
    Private Sub ScreenSelectScreen_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        m_secure_green_16x16.Dispose()
        m_secure_yellow_16x16.Dispose()
    End Sub

End Class
