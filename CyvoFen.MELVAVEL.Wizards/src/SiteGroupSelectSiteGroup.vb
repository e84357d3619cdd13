' A wizard page that lists a concept's site groups in a searchable grid and works in one of two
' modes, chosen by a flag in the wizard session. In association mode it shows active groups with
' an editable Member checkbox, ticked from the current site's groups, and leaving the page
' rewrites that site's group list from the ticks. Otherwise the user picks a group: a double click
' stores it, or a copy of it, in the session and moves on, and leaving with a next page configured
' stores the selected row. All state passes through the frame's session keys, and entering the
' page rebuilds the grid before reapplying the search filter.
Imports System.ComponentModel
Imports Cyvofen.MELVAVEL.DataObjects
Imports Cyvofen.MELVAVEL.DataAccess
Imports TorreTo.Data
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard


<ToolboxItem(False)> _
Public Class SiteGroupSelectSiteGroup
    Inherits SegoeUIWizardPage

#Region " Class Members "

    ''' <summary>
    ''' Copies of the shield images, shared by every grid row rather than made per row; the page
    ''' owns them and releases them in the Disposed handler.
    ''' </summary>
    Private m_secure_green_16x16 As Bitmap = New Bitmap(Resources.Shields.secure_green_16x16)
    Private m_secure_yellow_16x16 As Bitmap = New Bitmap(Resources.Shields.secure_yellow_16x16)

#End Region

#Region " Constructors "

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' Each property reads or writes a wizard session key, so other pages in the same wizard see
    ''' the same values.
    ''' </summary>
    Private Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
        Set(ByVal value As WizardUtilities.WizardMode)
            Frame.WizardSession.Item("WizardMode") = value
        End Set
    End Property

    Private Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
        Set(ByVal value As Concept)
            Frame.WizardSession.Item("ConceptRef") = value
        End Set
    End Property

    Private Property SiteGroup() As SiteGroup
        Get
            Return Frame.GetSession(Of SiteGroup)("SiteGroupRef")
        End Get
        Set(ByVal value As SiteGroup)
            Frame.WizardSession.Item("SiteGroupRef") = value
        End Set
    End Property

    ''' <summary>
    ''' A missing key reads as False, so a wizard that never sets it gets the plain selection
    ''' behaviour.
    ''' </summary>
    Private Property AssociateSiteGroupMode() As Boolean
        Get
            If Not Frame.WizardSession.Contains("AssociateSiteGroupMode") Then
                Return False
            Else
                Return CBool(Frame.GetSession(Of Boolean)("AssociateSiteGroupMode"))
            End If
        End Get
        Set(ByVal value As Boolean)
            Frame.WizardSession.Item("AssociateSiteGroupMode") = value
        End Set
    End Property

    Private Property AssociateSiteGroupNextPage() As Type
        Get
            Return Frame.GetSession(Of Type)("AssociateSiteGroupNextPage")
        End Get
        Set(ByVal value As Type)
            Frame.WizardSession.Item("AssociateSiteGroupNextPage") = value
        End Set
    End Property

    ''' <summary>
    ''' Association mode assumes a site is already stored under SiteRef, since loading, leaving and
    ''' the header text all dereference it.
    ''' </summary>
    Private ReadOnly Property AssociateSiteGroupSite() As Site
        Get
            Return Frame.GetSession(Of Site)("SiteRef")
        End Get
    End Property

#End Region

#Region " Event Handlers "

    Private Sub SiteGroupSelectSiteGroup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dock = System.Windows.Forms.DockStyle.Fill
    End Sub

    ''' <summary>
    ''' The order matters: the title and NextPage are set first, then LoadData binds a new view, and
    ''' only then can the filter from the current search text be applied to it.
    ''' </summary>
    Private Sub SiteGroupSelectSiteGroup_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResource()
        LoadData()
        ApplyFilter()
    End Sub

    Private Sub SiteGroupSelectSiteGroup_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave
        If AssociateSiteGroupMode = True Then
            ' Refresh groups associated with this site.
            With AssociateSiteGroupSite
                ' The site's list is cleared and rebuilt from the ticks. The loop walks the
                ' underlying table, not the view, so rows hidden by the search filter still keep
                ' or lose membership.
                .Groups.Clear(True)
                For Each row As DataRow In DirectCast(dgvSearchResults.DataSource, DataView).Table.Rows
                    If row("AssociateSiteGroup") = True Then
                        .Groups.Add(Concept.Groups.Item(New Guid(row("SiteGroupId").ToString)))
                    End If
                Next
            End With
        Else
            ' Set the selected site group.
            If Not AssociateSiteGroupNextPage Is Nothing AndAlso dgvSearchResults.SelectedRows.Count > 0 Then
                ' Reads the single selected row (MultiSelect is off); nothing is set when no row
                ' is selected.
                Frame.WizardSession.Item("SiteGroupRef") = Concept.Groups.Item(New Guid(dgvSearchResults.SelectedRows.Item(0).Cells("SiteGroupId").Value.ToString))
            End If
        End If
    End Sub

    Private Sub txtSearchWords_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchWords.TextChanged
        ApplyFilter()
    End Sub

    ''' <summary>
    ''' Opens a nested wizard at the create step, sharing this page's concept. On OK the groups are
    ''' reloaded and the grid is rebuilt while keeping the ticks. Setting the search box to the new
    ''' group's name then triggers ApplyFilter, which narrows the grid to that group.
    ''' </summary>
    Private Sub cmdAddSiteGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddSiteGroup.Click
        Dim SearchWords As String = String.Empty
        Using wizard As New AeroWizard
            With wizard
                .Title = "Add a site group"
                .HeaderImage = Resources.SiteGroup.Images.net_48
                .Frame.WizardSession.Add("ConceptRef", Concept)
                .Frame.Go(GetType(SiteGroupSelectCreateAction))
                If .ShowDialog(ParentForm) = System.Windows.Forms.DialogResult.OK Then
                    SearchWords = .Frame.GetSession(Of SiteGroup)("SiteGroupRef").Name
                    With Concept
                        .LoadGroups(False)
                        WizardUtilities.ReloadKeepingTicks(dgvSearchResults, "SiteGroupId", "AssociateSiteGroup", AddressOf LoadData)
                        txtSearchWords.Text = SearchWords
                    End With
                End If
            End With
        End Using
    End Sub

    Private Sub dgvSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchResults.CellDoubleClick
        ' A row index of -1 means the header was clicked, so it is ignored.
        If e.RowIndex >= 0 Then
            If AssociateSiteGroupMode = True Then
                ' Double click will toggle associate site group. 
                dgvSearchResults.Rows.Item(e.RowIndex).Cells("AssociateSiteGroup").Value = Not dgvSearchResults.Rows.Item(e.RowIndex).Cells("AssociateSiteGroup").Value
            Else
                With dgvSearchResults.Rows.Item(e.RowIndex)
                    ' Copy mode stores a new group created from the clicked one and goes to the
                    ' naming step. Otherwise the clicked group itself is stored and the wizard
                    ' goes either to the configured next page or to the modify step.
                    If WizardMode = WizardUtilities.WizardMode.WizardCopy Then
                        SiteGroup = Concept.CreateGroup(Concept.Groups.Item(New Guid(.Cells("SiteGroupId").Value.ToString)))
                        Frame.Go(GetType(SiteGroupEnterName))
                    Else
                        SiteGroup = Concept.Groups.Item(New Guid(.Cells("SiteGroupId").Value.ToString))
                        If AssociateSiteGroupNextPage Is Nothing Then
                            Frame.Go(GetType(SiteGroupSelectModifyAction))
                        Else
                            Frame.Go(AssociateSiteGroupNextPage)
                        End If
                    End If
                End With
            End If
        End If
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' Builds a fresh table on each call. The order of the columns must match the argument order of
    ''' table.Rows.Add below. Only AssociateSiteGroup is typed Boolean, so it is the column the grid
    ''' shows as a checkbox, and the other columns hold text.
    ''' </summary>
    Private Sub LoadData()
        Concept.LoadGroups(False)
        Dim table As New DataTable
        table.Columns.Add("GroupEnabledImage", GetType(Bitmap))
        table.Columns.Add("SiteGroupName")
        table.Columns.Add("SiteGroupId")
        table.Columns.Add("SiteGroupDescription")
        table.Columns.Add("SiteGroupEnabled")
        table.Columns.Add("AssociateSiteGroup", GetType(Boolean))
        Dim img As Image = Nothing
        If AssociateSiteGroupMode = True Then
            ' Fill data grid with concept's site groups.
            dgvSearchResults.ReadOnly = False
            With Concept
                ' Association mode offers only the groups returned by GetActive. Selection mode
                ' below lists every group in the concept, with the Member column always False and
                ' hidden.
                For Each group As SiteGroup In .Groups.GetActive
                    If group.Disabled = True Then
                        img = m_secure_yellow_16x16
                    Else
                        img = m_secure_green_16x16
                    End If
                    ' A row is ticked when the site already belongs to that group, matched by ID.
                    table.Rows.Add(img, group.Name, group.ID, group.Description, Not group.Disabled, AssociateSiteGroupSite.Groups.Contains(group.ID))
                Next
            End With
        Else
            ' Fill data grid with concept's progeny site groups.
            With Concept
                For Each group As SiteGroup In .Groups
                    If group.Disabled = True Then
                        img = m_secure_yellow_16x16
                    Else
                        img = m_secure_green_16x16
                    End If
                    table.Rows.Add(img, group.Name, group.ID, group.Description, Not group.Disabled, False)
                Next
            End With
        End If
        ' The grid is bound through a DataView so that ApplyFilter can set its RowFilter. The
        ' column setup below refers to the grid columns by the table's column names.
        dgvSearchResults.DataSource = New DataView(table)
        With dgvSearchResults
            .Columns("GroupEnabledImage").HeaderText = String.Empty
            .Columns("GroupEnabledImage").ReadOnly = True
            .Columns("GroupEnabledImage").Width = 18
            .Columns("SiteGroupName").HeaderText = "Name"
            .Columns("SiteGroupName").ReadOnly = True
            .Columns("SiteGroupName").Width = 200
            .Columns("SiteGroupId").Visible = False
            .Columns("SiteGroupDescription").HeaderText = "Description"
            .Columns("SiteGroupDescription").ReadOnly = True
            .Columns("SiteGroupDescription").AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
            .Columns("SiteGroupEnabled").ReadOnly = True
            .Columns("SiteGroupEnabled").Visible = False
            If AssociateSiteGroupMode = True Then
                .Columns("AssociateSiteGroup").HeaderText = "Member"
            Else
                .Columns("AssociateSiteGroup").Visible = False
            End If
            .Columns("AssociateSiteGroup").SortMode = DataGridViewColumnSortMode.Automatic
        End With
    End Sub

    Private Sub ApplyFilter()
        ' For the search text north, the filter becomes (SiteGroupName LIKE '%north%' OR
        ' SiteGroupDescription LIKE '%north%'). Empty text gives '%%', which matches every
        ' non-null name or description. The text goes through GetSQLSafeString before it is
        ' inserted into the expression.
        ApplyFilter(String.Format("(SiteGroupName LIKE '%{0}%' OR SiteGroupDescription LIKE '%{0}%')", StringUtilities.GetSQLSafeString(txtSearchWords.Text)))
    End Sub

    Private Sub ApplyFilter(ByVal NewFilter As String)
        ' The text box can change before any data is bound, so there may be no view to filter yet.
        ' Any error raised while setting the filter is discarded, so typing never raises an error
        ' from here.
        If dgvSearchResults.DataSource IsNot Nothing Then
            Try
                DirectCast(dgvSearchResults.DataSource, DataView).RowFilter = NewFilter
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub SetPropertiesFromResource()
        lblHeaderText.Text = "Search by site group or description"
        ' In association mode the header names the site and reads as managing or adding depending
        ' on the wizard mode. The page's NextPage is taken from the session value.
        If AssociateSiteGroupMode = True Then
            Title = "Subscribe this site to one or more site groups"
            If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
                HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, Frame.GetSession(Of Site)("SiteRef").Name)
            Else
                HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, Frame.GetSession(Of Site)("SiteRef").Name)
            End If
            NextPage = AssociateSiteGroupNextPage
            cmdAddSiteGroup.Visible = True
        Else
            If WizardMode = WizardUtilities.WizardMode.WizardCopy Then
                Title = "Select the site group you want to copy"
            Else
                Title = "Select the site group you want to manage"
            End If
            ' In selection mode the add button is hidden only when copying.
            cmdAddSiteGroup.Visible = Not (WizardMode = WizardUtilities.WizardMode.WizardCopy)
        End If
        cmdAddSiteGroup.Description = String.Format(Resources.Generic.Text.CmdAddObjectDescription, "site group")
        cmdAddSiteGroup.Image = Resources.SiteGroup.Images.group_add_48x48
    End Sub

#End Region

    ''' <summary>
    ''' Releases the two shared images when the page is disposed.
    ''' </summary>
    Private Sub SiteGroupSelectSiteGroup_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        m_secure_green_16x16.Dispose()
        m_secure_yellow_16x16.Dispose()
    End Sub

End Class
