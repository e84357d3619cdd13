' Wizard page that lists the concept's sites in a searchable grid and either picks one site or
' edits the members of a site group or project. Everything the other pages see goes through the
' wizard session: ConceptRef supplies the sites, and SiteRef receives the chosen or copied site.
' In associate mode, the ticked rows are written into the session's group or project when the page
' is left. On entry the page sets its title, rebuilds the grid with LoadData when needed, then
' filters it. The search text, the radio buttons and the advanced search form each either
' re-filter or reload the same DataView.
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data
Imports System.Windows.Forms
Imports TorreTo.GenericWizard
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Shell

Public Class SiteSelectSite

#Region "Properties"
    ''' <summary>
    ''' Every property below reads or writes a key of the shared wizard session, so a value set here
    ''' is seen by the other pages of the same wizard.
    ''' </summary>
    Private Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
        Set(ByVal value As Concept)
            Me.Frame.WizardSession("ConceptRef") = value
        End Set
    End Property

    ''' <summary>
    ''' Shares the SiteRef key that the page-leave and double-click handlers also write directly
    ''' through the session.
    ''' </summary>
    Private Property SiteObject() As Site
        Get
            Return Me.Frame.GetSession(Of Site)("SiteRef")
        End Get
        Set(ByVal value As Site)
            Me.Frame.WizardSession("SiteRef") = value
        End Set
    End Property

    Private Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
        Set(ByVal value As WizardUtilities.WizardMode)
            Me.Frame.WizardSession("WizardMode") = value
        End Set
    End Property

    ''' <summary>
    ''' Reports False when the key was never stored, so a wizard that does not set it runs the page
    ''' in plain selection mode.
    ''' </summary>
    Private Property AssociateSiteMode() As Boolean
        Get
            If Not Me.Frame.WizardSession.Contains("AssociateSiteMode") Then Return False

            Return Me.Frame.GetSession(Of Boolean)("AssociateSiteMode")
        End Get
        Set(ByVal value As Boolean)
            Me.Frame.WizardSession("AssociateSiteMode") = value
        End Set
    End Property

    ''' <summary>
    ''' Read on page entry to replace NextPage while associate mode is on.
    ''' </summary>
    Private Property AssociateSiteNextPage() As Type
        Get
            Return Me.Frame.GetSession(Of Type)("AssociateSiteNextPage")
        End Get
        Set(ByVal value As Type)
            Me.Frame.WizardSession("AssociateSiteNextPage") = value
        End Set
    End Property

    ''' <summary>
    ''' The group whose members are edited. LoadData, page leave and the double-click all test it
    ''' before the project, so when both are in the session the group is the one those three handle.
    ''' </summary>
    Private ReadOnly Property AssociateSiteSiteGroup() As SiteGroup
        Get
            Return Me.Frame.GetSession(Of SiteGroup)("SiteGroupRef")
        End Get
    End Property

    Private ReadOnly Property AssociateSiteProject() As Project
        Get
            Return Me.Frame.GetSession(Of Project)("ProjectRef")
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Two shared bitmaps handed out by GetStatusImage, so every row reuses one of these instances
    ''' instead of getting its own image.
    ''' </summary>
    Dim m_secure_green_16x16 As New System.Drawing.Bitmap(Resources.Shields.secure_green_16x16)
    Dim m_secure_yellow_16x16 As New System.Drawing.Bitmap(Resources.Shields.secure_yellow_16x16)
    ''' <summary>
    ''' The open advanced search window, or Nothing; kept so a second link click does not open
    ''' another while it is still visible.
    ''' </summary>
    Dim m_AdvancedSearchForm As SiteAdvancedSearchForm = Nothing

    ''' <summary>
    ''' Group and project filters chosen in the advanced search form, where Guid.Empty means that
    ''' filter is off. They are assigned only by SiteGroupChanged and ProjectChanged, and only
    ''' outside associate mode.
    ''' </summary>
    Dim m_CurrentSiteGroupId As Guid = Guid.Empty
    Dim m_CurrentProjectId As Guid = Guid.Empty
    ''' <summary>
    ''' Grid index of the visible membership column: 15 for AssociateSiteGroup and 16 for
    ''' AssociateProject, counting from 0 in the order LoadData adds its columns. Read by
    ''' UpdateCheckBoxHeader.
    ''' </summary>
    Private _CheckBoxColumnIndex As Integer

#Region "PageEvents"
    Private Sub SiteSelectSite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub SiteSelectSite_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        'Configre the page properties based on the wizard mode and the page properties xml file.
        Me.SetPropertiesFromResource()

        'If we have not loaded the data for this page before or if we are in copy mode
        If Me.NextPage Is Nothing Or WizardMode = WizardUtilities.WizardMode.WizardCopy Then
            Call LoadData()
        End If

        ' Runs after LoadData because ApplyFilter does nothing until a DataView is bound. It
        ' re-applies the current search text and radio choice to a freshly built view.
        Call Me.ApplyFilter()

        ' Set after the load test, so once associate mode gives NextPage a value, later entries
        ' outside copy mode skip the rebuild and keep the grid's ticks.
        If (Me.AssociateSiteMode = True) Then
            Me.NextPage = Me.AssociateSiteNextPage
        End If

    End Sub


    ''' <summary>
    ''' Writes the page's result back before the wizard moves on: membership lists in associate
    ''' mode, otherwise the selected site into SiteRef. In copy mode SiteRef is set only by the
    ''' double-click handler.
    ''' </summary>
    Private Sub SiteSelectSite_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        If Me.AssociateSiteMode = True Then
            'We are going to add multiple records
            If (Not Me.AssociateSiteSiteGroup Is Nothing) Then
                ' Disabled members are not listed here, so only the active ones are removed.
                Me.AssociateSiteSiteGroup.Sites.RemoveAll(Function(memberSite) Not memberSite.Disabled)
                ' Iterates the underlying table, not the view, so rows hidden by the search text
                ' or the Selected filter still count. Removing first means any unticked listed
                ' site is dropped from the group.
                For Each dr As DataRow In DirectCast(Me.dgvSearchResults.DataSource, DataView).Table.Rows
                    If dr("AssociateSiteGroup") = True Then
                        ' Each ticked row's SiteId text is turned back into a Guid and looked up
                        ' in Concept.Sites, giving the site object that is added to the group.
                        Me.AssociateSiteSiteGroup.Sites.Add(Me.Concept.Sites(New Guid(dr("SiteId").ToString)))
                    End If
                Next

            ElseIf (Not Me.AssociateSiteProject Is Nothing) Then
                ' Same rebuild as for the group: active members are cleared, then every ticked row
                ' of the table is added.
                Me.AssociateSiteProject.Sites.RemoveAll(Function(memberSite) Not memberSite.Disabled)

                For Each dr As DataRow In DirectCast(Me.dgvSearchResults.DataSource, DataView).Table.Rows
                    If dr("AssociateProject") = True Then
                        Me.AssociateSiteProject.Sites.Add(Me.Concept.Sites(New Guid(dr("SiteId").ToString)))
                    End If
                Next

            End If

        ElseIf WizardMode <> WizardUtilities.WizardMode.WizardCopy Then
            'WE set the Session DataObject to the site selected
            If Me.dgvSearchResults.SelectedRows.Count > 0 Then
                ' Only the first selected row counts; with no selection, SiteRef keeps whatever it
                ' held before.
                Me.Frame.WizardSession("SiteRef") = Me.Concept.Sites(New Guid(Me.dgvSearchResults.SelectedRows(0).Cells("SiteId").Value.ToString))
            End If

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Each change of the text re-filters the bound view without reloading any data.
    ''' </summary>
    Private Sub txtSearchWords_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchWords.TextChanged
        Me.ApplyFilter()

    End Sub

#Region "Check-Box Events"
    ''' <summary>
    ''' Switching between All and Selected only changes the RowFilter; the ticks stored in the table
    ''' are untouched.
    ''' </summary>
    Private Sub rbAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbAll.CheckedChanged
        Me.ApplyFilter()
    End Sub

    Private Sub rbSelected_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbSelected.CheckedChanged
        Me.ApplyFilter()
    End Sub

    ''' <summary>
    ''' Runs a nested wizard for creating a site, whose session is given this page's concept. On OK
    ''' the grid is rebuilt and narrowed to the new site's name.
    ''' </summary>
    Private Sub cmdAddSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddSite.Click

        Dim SearchFilter As String = String.Empty

        Using w As New TorreTo.Shell.Wizard.AeroWizard
            With w
                .Title = "Add a site"
                .HeaderImage = Resources.Sites.Images.store_house_48
                .Frame.WizardSession.Add("ConceptRef", Me.Concept)
                ' The nested wizard starts at SiteSelectCreateAction.
                .Frame.Go(GetType(SiteSelectCreateAction))

                If (.ShowDialog(Me.ParentForm) = Windows.Forms.DialogResult.OK) Then
                    ' The created site comes back through the nested wizard's SiteRef; only its
                    ' name is kept, as a search text.
                    SearchFilter = .Frame.GetSession(Of Site)("SiteRef").Name
                    With Me.Concept
                        ' The concept's sites are loaded first so that LoadData, called through
                        ' ReloadKeepingTicks, sees the new site. The tick column passed is the
                        ' group one when a group is in the session, else the project one.
                        .LoadSites(False)
                        WizardUtilities.ReloadKeepingTicks(Me.dgvSearchResults, "SiteId", If(Me.AssociateSiteSiteGroup IsNot Nothing, "AssociateSiteGroup", "AssociateProject"), AddressOf LoadData)
                        ' Setting the text raises TextChanged, whose ApplyFilter narrows the
                        ' rebuilt view to rows matching the new name.
                        Me.txtSearchWords.Text = SearchFilter
                    End With
                End If
            End With
        End Using

    End Sub

    ''' <summary>
    ''' A new form is built only when none exists or the last one is hidden. Its three events feed
    ''' back into this page: FilterChanged re-filters the view, and the project and group events
    ''' rebuild the grid outside associate mode.
    ''' </summary>
    Private Sub lnkAdvancedSearch_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdvancedSearch.LinkClicked
        If (m_AdvancedSearchForm Is Nothing OrElse m_AdvancedSearchForm.Visible = False) Then
            m_AdvancedSearchForm = New SiteAdvancedSearchForm(Me.Concept, Me.txtSearchWords.Text, Not AssociateSiteMode)
            m_AdvancedSearchForm.Location = Me.ParentForm.Location
            m_AdvancedSearchForm.Show(Me.ParentForm)
            AddHandler m_AdvancedSearchForm.FilterChanged, AddressOf ApplyFilter
            AddHandler m_AdvancedSearchForm.ProjectChanged, AddressOf ProjectChanged
            AddHandler m_AdvancedSearchForm.SiteGroupChanged, AddressOf SiteGroupChanged
        End If
    End Sub

#End Region

#Region "DataGrid Events"
    ''' <summary>
    ''' In associate mode a double-click toggles the row's membership tick. If neither a group nor a
    ''' project is in the session, it instead picks the site and moves to NextPage. Outside
    ''' associate mode it stores the site, or a copy in copy mode, and goes straight to
    ''' SiteSelectModifyAction.
    ''' </summary>
    Private Sub dgvSearchResults_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchResults.CellDoubleClick

        ' Row indexes below zero are header clicks and are ignored.
        If e.RowIndex >= 0 Then
            'Double Click on a Site
            If (Me.AssociateSiteMode = True) Then
                If (Not Me.AssociateSiteSiteGroup Is Nothing) Then
                    Me.dgvSearchResults.Rows(e.RowIndex).Cells("AssociateSiteGroup").Value = Not Me.dgvSearchResults.Rows(e.RowIndex).Cells("AssociateSiteGroup").Value
                ElseIf (Not Me.AssociateSiteProject Is Nothing) Then
                    Me.dgvSearchResults.Rows(e.RowIndex).Cells("AssociateProject").Value = Not Me.dgvSearchResults.Rows(e.RowIndex).Cells("AssociateProject").Value

                Else
                    Me.Frame.WizardSession("SiteRef") = Me.Concept.Sites(New Guid(Me.dgvSearchResults.Rows(e.RowIndex).Cells("SiteId").Value.ToString))
                    Me.Frame.Go(Me.NextPage)
                End If

            Else
                With Me.dgvSearchResults.Rows(e.RowIndex)
                    If WizardMode = WizardUtilities.WizardMode.WizardCopy Then
                        ' SiteObject receives what Concept.CreateSite returns for the chosen site,
                        ' not the listed site itself.
                        Me.SiteObject = Me.Concept.CreateSite(Me.Concept.Sites(New Guid(.Cells("SiteId").Value.ToString)))
                    Else
                        Me.SiteObject = Me.Concept.Sites(New Guid(.Cells("SiteId").Value.ToString))
                    End If
                End With

                ' Disposing and clearing the advanced search window here means a later link click
                ' builds a new one.
                If (Not m_AdvancedSearchForm Is Nothing) Then
                    m_AdvancedSearchForm.Dispose()
                    m_AdvancedSearchForm = Nothing
                End If

                Me.Frame.Go(GetType(SiteSelectModifyAction))

            End If
        End If


    End Sub

    ' Under "Selected" an unticked row leaves the view as its value is set, as on the item tag page;
    ' the row is held in an edit until the grid's edit has ended.
    Private Sub dgvSearchResults_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvSearchResults.CellBeginEdit
        DirectCast(dgvSearchResults.Rows(e.RowIndex).DataBoundItem, DataRowView).BeginEdit()
    End Sub

    ''' <summary>
    ''' Ending the row edit commits the value to the DataRow, where the view's RowFilter is checked
    ''' against it again.
    ''' </summary>
    Private Sub dgvSearchResults_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSearchResults.CellEndEdit
        DirectCast(dgvSearchResults.Rows(e.RowIndex).DataBoundItem, DataRowView).EndEdit()
    End Sub
#End Region

#Region "Private Methods"

    Private Sub LoadData()
        ' A fresh table on every call; the add button keeps the ticks not yet written back on
        ' page leave.
        Dim dt As New DataTable

        'Setup up the columns for the first time...
        If (dt.Columns.Count = 0) Then
            dt.Columns.Add("SiteEnabled", GetType(System.Drawing.Bitmap))
            dt.Columns.Add("SiteName")
            dt.Columns.Add("SiteId")
            dt.Columns.Add("SiteDescription")
            dt.Columns.Add("SiteNumber")
            dt.Columns.Add("SiteCity")
            dt.Columns.Add("SiteState")
            dt.Columns.Add("ProjectId")
            dt.Columns.Add("SiteGroupId")
            dt.Columns.Add("PriceTierId")
            dt.Columns.Add("ScreenTierId")
            dt.Columns.Add("ShiftTierId")
            dt.Columns.Add("DiscountTierId")
            dt.Columns.Add("TaxTierId")
            dt.Columns.Add("TaxRateTierId")
            dt.Columns.Add("AssociateSiteGroup", GetType(Boolean))
            dt.Columns.Add("AssociateProject", GetType(Boolean))
        End If

        ' Both lists are loaded before Groups, Projects and Sites are read below.
        Me.Concept.LoadProjects(False)
        Me.Concept.LoadSites(False)

        Dim TempData As New List(Of Site)

        ' Both ids empty lists every site, or only the GetActive set in associate mode. Both ids
        ' set lists the sites that are in the group and in the project. A single id lists that
        ' group's or project's sites as stored.
        If m_CurrentSiteGroupId = Guid.Empty AndAlso m_CurrentProjectId = Guid.Empty Then
            'Nether Filters are Selected
            If Me.AssociateSiteMode Then
                TempData.AddRange(Me.Concept.Sites.GetActive)
            Else
                TempData.AddRange(Me.Concept.Sites)
            End If

        ElseIf m_CurrentSiteGroupId <> Guid.Empty AndAlso m_CurrentProjectId <> Guid.Empty Then
            'Both SiteGroup and Projec are selected
            For Each site As Site In Me.Concept.Groups(m_CurrentSiteGroupId).Sites
                If site.Projects.Contains(m_CurrentProjectId) Then
                    TempData.Add(site)
                End If
            Next

            For Each site As Site In Me.Concept.Projects(m_CurrentProjectId).Sites
                If site.Groups.Contains(m_CurrentSiteGroupId) Then
                    ' Contains stops a site that is found from both sides from being listed twice.
                    If TempData.Contains(site) = False Then
                        TempData.Add(site)
                    End If
                End If
            Next

        Else
            'Only One of the filters are selected
            If m_CurrentSiteGroupId <> Guid.Empty Then TempData.AddRange(Me.Concept.Groups(m_CurrentSiteGroupId).Sites)
            If m_CurrentProjectId <> Guid.Empty Then TempData.AddRange(Me.Concept.Projects(m_CurrentProjectId).Sites)
        End If

        'Normal Site Selection, Setup the DataTable...
        If (Me.AssociateSiteSiteGroup Is Nothing AndAlso Me.AssociateSiteProject Is Nothing) Then
            'Loop throug the Site Objects to put into the datatable.
            For Each CurrentSite As Site In TempData
                ' ProjectId and SiteGroupId hold the current filter ids for every row, not the
                ' site's own. PriceTierId and ScreenTierId are Guid.Empty in every branch. Untyped
                ' columns store these values as strings.
                dt.Rows.Add(Me.GetStatusImage(CurrentSite.Disabled), _
                             CurrentSite.Name, _
                             CurrentSite.ID, _
                             CurrentSite.Description, _
                             CurrentSite.SiteNumber, _
                             CurrentSite.Address.City, _
                             CurrentSite.Address.State, _
                             m_CurrentProjectId, _
                             m_CurrentSiteGroupId, _
                             Guid.Empty, _
                             Guid.Empty, _
                             CurrentSite.ShiftTierID, _
                             CurrentSite.DiscountTierID, _
                             CurrentSite.TaxTierID, _
                             CurrentSite.TaxRateTierID, _
                             False, _
                             False)
            Next
        ElseIf (Not Me.AssociateSiteSiteGroup Is Nothing) Then
            'Loop throug the Site Objects to put into the datatable.
            For Each CurrentSite As Site In TempData
                ' The group tick comes from GetSiteRelationFlag; outside copy mode it is whether
                ' the site's own Groups contains the group's ID.
                dt.Rows.Add(Me.GetStatusImage(CurrentSite.Disabled), _
                             CurrentSite.Name, _
                             CurrentSite.ID, _
                             CurrentSite.Description, _
                             CurrentSite.SiteNumber, _
                             CurrentSite.Address.City, _
                             CurrentSite.Address.State, _
                             m_CurrentProjectId, _
                             m_CurrentSiteGroupId, _
                             Guid.Empty, _
                             Guid.Empty, _
                             CurrentSite.ShiftTierID, _
                             CurrentSite.DiscountTierID, _
                             CurrentSite.TaxTierID, _
                             CurrentSite.TaxRateTierID, _
                             Me.GetSiteRelationFlag(CurrentSite.ID, Me.AssociateSiteSiteGroup.Sites, CurrentSite.Groups.Contains(Me.AssociateSiteSiteGroup.ID)), _
                             False)

            Next

        ElseIf (Not Me.AssociateSiteProject Is Nothing) Then
            'Loop throug the Site Objects to put into the datatable.
            For Each CurrentSite As Site In TempData
                dt.Rows.Add(Me.GetStatusImage(CurrentSite.Disabled), _
                             CurrentSite.Name, _
                             CurrentSite.ID, _
                             CurrentSite.Description, _
                             CurrentSite.SiteNumber, _
                             CurrentSite.Address.City, _
                             CurrentSite.Address.State, _
                             m_CurrentProjectId, _
                             m_CurrentSiteGroupId, _
                             Guid.Empty, _
                             Guid.Empty, _
                             CurrentSite.ShiftTierID, _
                             CurrentSite.DiscountTierID, _
                             CurrentSite.TaxTierID, _
                             CurrentSite.TaxRateTierID, _
                             False, _
                             Me.GetSiteRelationFlag(CurrentSite.ID, Me.AssociateSiteProject.Sites, CurrentSite.Projects.Contains(Me.AssociateSiteProject.ID)))
            Next

        End If

        ' Rows start sorted by name; the Automatic sort modes set below let the user re-sort by
        ' clicking a header.
        Dim dvSites As New DataView(dt)
        dvSites.Sort = "SiteName ASC"

        Me.dgvSearchResults.DataSource = dvSites
        ' Outside associate mode the whole grid is read-only. Inside it, every column but the
        ' membership ticks is made read-only one by one below.
        Me.dgvSearchResults.ReadOnly = Not Me.AssociateSiteMode
        With Me.dgvSearchResults
            .Columns("SiteEnabled").HeaderText = ""
            .Columns("SiteEnabled").ReadOnly = True
            .Columns("SiteEnabled").Width = 18

            .Columns("SiteName").HeaderText = "Name"
            .Columns("SiteName").ReadOnly = True
            .Columns("SiteName").SortMode = DataGridViewColumnSortMode.Automatic

            ' Hidden but kept, because every handler reads SiteId to find the site object.
            .Columns("SiteId").Visible = False

            .Columns("SiteDescription").HeaderText = "Description"
            .Columns("SiteDescription").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns("SiteDescription").ReadOnly = True
            .Columns("SiteDescription").SortMode = DataGridViewColumnSortMode.Automatic

            .Columns("SiteNumber").HeaderText = "Number"
            .Columns("SiteNumber").ReadOnly = True
            .Columns("SiteNumber").SortMode = DataGridViewColumnSortMode.Automatic

            .Columns("SiteCity").HeaderText = "City"
            .Columns("SiteCity").ReadOnly = True
            .Columns("SiteCity").SortMode = DataGridViewColumnSortMode.Automatic

            .Columns("SiteState").HeaderText = "State"
            .Columns("SiteState").ReadOnly = True
            .Columns("SiteState").SortMode = DataGridViewColumnSortMode.Automatic

            .Columns("ProjectId").Visible = False
            .Columns("SiteGroupId").Visible = False
            .Columns("PriceTierId").Visible = False
            .Columns("ScreenTierId").Visible = False
            .Columns("ShiftTierId").Visible = False
            .Columns("DiscountTierId").Visible = False
            .Columns("TaxTierId").Visible = False
            .Columns("TaxRateTierId").Visible = False


            If Me.AssociateSiteMode = True Then
                If Not Me.AssociateSiteSiteGroup Is Nothing Then
                    .Columns("AssociateSiteGroup").Visible = True
                    ' 15 is the position of AssociateSiteGroup among the columns added above. If
                    ' both a group and a project are in the session, the project's 16 set below is
                    ' the one kept.
                    Me._CheckBoxColumnIndex = 15
                Else
                    .Columns("AssociateSiteGroup").Visible = False
                End If

                If Not Me.AssociateSiteProject Is Nothing Then
                    .Columns("AssociateProject").Visible = True
                    Me._CheckBoxColumnIndex = 16
                Else
                    .Columns("AssociateProject").Visible = False
                End If

                ' Runs on every load in associate mode, after the index is set, giving the
                ' membership column a fresh checkbox header.
                Me.UpdateCheckBoxHeader()

                .Columns("AssociateSiteGroup").HeaderText = "Member"
                .Columns("AssociateProject").HeaderText = "Member"

            Else
                .Columns("AssociateSiteGroup").Visible = False
                .Columns("AssociateProject").Visible = False
            End If


        End With

    End Sub

    ''' <summary>
    ''' Decides a row's initial tick. In copy mode the site counts as a member when its ID appears
    ''' in lst, the group's or project's current list; otherwise the passed flag is used. For
    ''' example, in copy mode with lst holding sites A and B, the row for B is ticked and the row
    ''' for C is not.
    ''' </summary>
    Private Function GetSiteRelationFlag(ByVal stId As Guid, ByVal lst As List(Of Site), ByVal flag As Boolean) As Boolean
        Dim result As Boolean = False

        If (Me.WizardMode = WizardUtilities.WizardMode.WizardCopy) Then
            For Each siteObj As Site In lst
                If siteObj.ID = stId Then
                    result = True
                    Exit For
                End If
            Next
        Else
            result = flag
        End If

        Return result
    End Function

    ''' <summary>
    ''' Disabled sites get the yellow shield, all others the green one.
    ''' </summary>
    Private Function GetStatusImage(ByVal Disabled As Boolean) As System.Drawing.Image
        If Disabled Then Return m_secure_yellow_16x16
        Return m_secure_green_16x16
    End Function

    ''' <summary>
    ''' Both change handlers ignore the advanced form in associate mode. Otherwise they store the
    ''' new id, where Guid.Empty clears that filter, and rebuild the grid.
    ''' </summary>
    Private Sub SiteGroupChanged(ByVal NewId As System.Guid)
        If Me.AssociateSiteMode = False Then
            m_CurrentSiteGroupId = NewId
            LoadData()
        End If
    End Sub

    Private Sub ProjectChanged(ByVal NewId As System.Guid)
        If Me.AssociateSiteMode = False Then
            m_CurrentProjectId = NewId
            LoadData()
        End If
    End Sub

    ''' <summary>
    ''' Builds a RowFilter that matches the search text anywhere in name, description, number, city
    ''' or state. Under Selected, the tick column of the group or project in the session must also
    ''' be true; with neither in the session, no filter is set and the old one stays. For example,
    ''' text north gives SiteName LIKE '%north%' OR the same on the other four columns, while empty
    ''' text gives '%%', which every non-null value matches.
    ''' </summary>
    Private Sub ApplyFilter()
        If Me.rbSelected.Checked Then
            'GET everything selected...
            If (Not Me.AssociateSiteSiteGroup Is Nothing) Then
                ' The text passes through GetSQLSafeString before being placed inside the quotes
                ' of the LIKE patterns.
                Me.ApplyFilter(String.Format("(SiteName LIKE '%{0}%' OR SiteDescription LIKE '%{0}%' OR SiteNumber LIKE '%{0}%' OR SiteCity LIKE '%{0}%' OR SiteState LIKE '%{0}%') AND (AssociateSiteGroup = true)", StringUtilities.GetSQLSafeString(Me.txtSearchWords.Text), rbSelected.Checked.ToString()))
            End If

            If (Not Me.AssociateSiteProject Is Nothing) Then
                ' Applied after the group check, so with both a group and a project in the session
                ' the project's filter is the one left on the view.
                Me.ApplyFilter(String.Format("(SiteName LIKE '%{0}%' OR SiteDescription LIKE '%{0}%' OR SiteNumber LIKE '%{0}%' OR SiteCity LIKE '%{0}%' OR SiteState LIKE '%{0}%') AND (AssociateProject = true)", StringUtilities.GetSQLSafeString(Me.txtSearchWords.Text), rbSelected.Checked.ToString()))
            End If

        Else
            Me.ApplyFilter(String.Format("(SiteName LIKE '%{0}%' OR SiteDescription LIKE '%{0}%' OR SiteNumber LIKE '%{0}%' OR SiteCity LIKE '%{0}%' OR SiteState LIKE '%{0}%')", StringUtilities.GetSQLSafeString(Me.txtSearchWords.Text)))

        End If

    End Sub

    ''' <summary>
    ''' Sets the filter on the bound view; before LoadData has bound one, the call does nothing.
    ''' </summary>
    Private Sub ApplyFilter(ByVal NewFilter As String)
        If Not Me.dgvSearchResults.DataSource Is Nothing Then
            Try
                DirectCast(Me.dgvSearchResults.DataSource, DataView).RowFilter = NewFilter
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Title and add button depend on the wizard mode: copy mode hides the add button. Copy and
    ''' modify mode use the group wording only when a group is being associated.
    ''' </summary>
    Private Sub SetPropertiesFromResource()
        Me.lblHeaderText.Text = "Search by site name, description, number, city or state"

        Select Case WizardMode
            Case WizardUtilities.WizardMode.WizardCopy
                If (Me.AssociateSiteMode = True) AndAlso (Not Me.AssociateSiteSiteGroup Is Nothing) Then
                    Me.Title = "Add sites to this site group"
                Else
                    Me.Title = "Select the site you wish to copy"
                End If
                Me.cmdAddSite.Visible = False
            Case WizardUtilities.WizardMode.WizardModify
                If (Me.AssociateSiteMode = True) AndAlso (Not Me.AssociateSiteSiteGroup Is Nothing) Then
                    Me.Title = "Add sites to this site group"
                Else
                    Me.Title = "Select the site you wish to manage"
                End If
                Me.cmdAddSite.Visible = True
            Case WizardUtilities.WizardMode.WizardAdd
                Me.Title = "Add sites to this site group"
                Me.cmdAddSite.Visible = True

            Case Else
                Me.cmdAddSite.Visible = True

        End Select

        Me.cmdAddSite.Description = String.Format(Resources.Generic.Text.CmdAddObjectDescription, "site")
        Me.cmdAddSite.Image = Resources.Sites.Images.sites_add_48x48

        ' Applied last, so a title stored in the session overrides every title chosen above.
        If (Me.Frame.WizardSession.Contains("AssociateSiteTitle") = True) Then
            Me.Title = CStr(Me.Frame.WizardSession("AssociateSiteTitle"))
        End If

    End Sub
#End Region

#Region "Check all checkbox column support"
    ''' <summary>
    ''' Relays a header checkbox click to the overload that ticks or unticks the rows.
    ''' </summary>
    Private Sub dgvCheckBoxHeader_CheckBoxClicked(ByVal sender As Object, ByVal e As DataGridViewCheckBoxHeaderCellEventArgs)
        UpdateCheckBoxHeader(sender, e)
    End Sub

    ''' <summary>
    ''' Replaces the membership column's header with a checkbox header, lets it take its state from
    ''' the grid's rows at that column, and listens for its clicks.
    ''' </summary>
    Private Sub UpdateCheckBoxHeader()
        Dim col As DataGridViewColumn = Me.dgvSearchResults.Columns(_CheckBoxColumnIndex)
        Dim ch As New DataGridViewCheckBoxHeaderCell(System.Windows.Forms.HorizontalAlignment.Left)
        col.HeaderCell = ch
        ch.UpdateState(Me.dgvSearchResults, col.Index)
        AddHandler ch.CheckBoxClicked, AddressOf dgvCheckBoxHeader_CheckBoxClicked
    End Sub

    ''' <summary>
    ''' Sets the clicked column in every visible row to the header's new state. Rows removed by the
    ''' view's filter are not in Rows, so their ticks are kept.
    ''' </summary>
    Private Sub UpdateCheckBoxHeader(ByVal sender As Object, ByVal e As DataGridViewCheckBoxHeaderCellEventArgs)
        Dim colIndex As Integer = DirectCast(sender, DataGridViewCheckBoxHeaderCell).ColumnIndex
        Dim row As DataGridViewRow
        ' Walked from a copy, as under "Selected" an unticked row leaves the grid; each row is held in
        ' an edit while its box is set, as on the item tag page.
        For Each row In Me.dgvSearchResults.Rows.Cast(Of DataGridViewRow)().ToList()
            If row.Visible Then
                DirectCast(row.DataBoundItem, DataRowView).BeginEdit()
                row.Cells(colIndex).Value = e.Checked
                DirectCast(row.DataBoundItem, DataRowView).EndEdit()
            End If
        Next
        ' RefreshEdit makes a cell still in edit show the stored value rather than its old edit.
        Me.dgvSearchResults.RefreshEdit()

    End Sub

#End Region

End Class
