' A wizard page lists the concept's projects in a searchable grid and either passes the chosen
' project on to a later page or, in associate mode, lets the user tick the projects a site should
' belong to. All shared state is kept in the frame's wizard session under string keys (ConceptRef,
' ProjectRef, WizardMode, SiteRef and the association flags), which the private properties read
' and write. On page enter the titles are set, LoadData rebuilds the grid from the concept and
' ApplyFilter narrows it by the search text. The advanced search form can push filters into the
' same view. On page leave, the ticked rows are written back to the site's project list.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

Public Class ProjectSelectProject

    ''' <summary>
    ''' Each property stores its value in the frame's session rather than on the page, so other
    ''' pages in the same wizard see the same object.
    ''' </summary>
    Private Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
        Set(ByVal value As Concept)
            Frame.WizardSession("ConceptRef") = value
        End Set
    End Property
    Private Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
        Set(ByVal value As WizardUtilities.WizardMode)
            Frame.WizardSession("WizardMode") = value
        End Set
    End Property
    Private Property Project() As Project
        Get
            Return Frame.GetSession(Of Project)("ProjectRef")
        End Get
        Set(ByVal value As Project)
            Frame.WizardSession("ProjectRef") = value
        End Set
    End Property
    Private Property AssociateProjectMode() As Boolean
        Get
            ' A missing key counts as False, so GetSession is only asked for a key that exists.
            If Frame.WizardSession.Contains("AssociateProjectMode") = False Then Return False
            Return Frame.GetSession(Of Boolean)("AssociateProjectMode")
        End Get
        Set(ByVal Value As Boolean)
            Frame.WizardSession("AssociateProjectMode") = Value
        End Set
    End Property
    ''' <summary>
    ''' Type of the page that follows this one in associate mode; SetControlPropertiesFromResource
    ''' assigns it to NextPage.
    ''' </summary>
    Private Property AssociateProjectNextPage() As System.Type
        Get
            Return Frame.GetSession(Of System.Type)("AssociateProjectNextPage")
        End Get
        Set(ByVal Value As System.Type)
            Frame.WizardSession("AssociateProjectNextPage") = Value
        End Set
    End Property
    ''' <summary>
    ''' The site whose project membership is edited; this page only reads it.
    ''' </summary>
    Private ReadOnly Property AssociateProjectSite() As Site
        Get
            Return Frame.GetSession(Of Site)("SiteRef")
        End Get
    End Property
    Private Sub ProjectSelectProject_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub
#Region " Create Wizard "
    ''' <summary>
    ''' Both icons are created once per page and reused for every row LoadData adds: yellow for a
    ''' disabled project, green otherwise.
    ''' </summary>
    Private ReadOnly m_secure_green_16x16 As New System.Drawing.Bitmap(Resources.Shields.secure_green_16x16)
    Private ReadOnly m_secure_yellow_16x16 As New System.Drawing.Bitmap(Resources.Shields.secure_yellow_16x16)
    ''' <summary>
    ''' The order matters: titles and NextPage are set first, then LoadData replaces the DataSource,
    ''' which drops any earlier RowFilter. ApplyFilter then reapplies the current search text to the
    ''' new view.
    ''' </summary>
    Private Sub ProjectSelectProject_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetControlPropertiesFromResource()
        ' The add button is hidden only in copy mode.
        cmdAddProject.Visible = (WizardMode <> CyvoFen.MELVAVEL.Wizards.WizardUtilities.WizardMode.WizardCopy)
        LoadData()
        ApplyFilter()
    End Sub

    Private Sub ProjectSelectProject_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        If m_AdvancedSearchForm Is Nothing = False Then
            m_AdvancedSearchForm.Dispose()
            m_AdvancedSearchForm = Nothing
        End If
        ' Membership is written back only on leaving the page, so ticking rows changes nothing in
        ' the site until then.
        If AssociateProjectMode Then
            'explicity set associated groups
            Dim Site As Site = AssociateProjectSite
            ' The list is cleared and rebuilt from the underlying Table rather than the filtered
            ' view. Rows hidden by the search filter therefore keep their ticks.
            Site.Projects.Clear(True)
            For Each Row As DataRow In CType(dgvSearchResults.DataSource, DataView).Table.Rows
                If Row("AssociateSite") = True Then
                    ' ProjectId is stored as text in the grid, so it is parsed back to a Guid to
                    ' look up the project.
                    Site.Projects.Add(Concept.Projects(New Guid(Row("ProjectId").ToString)))
                End If
            Next
        End If
    End Sub

    Private Sub txtSearchWords_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchWords.TextChanged
        ApplyFilter()
    End Sub
    Private Sub cmdAddProject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddProject.Click
        Dim ProjectName As String = String.Empty
        ' The nested wizard has its own session; the concept is handed in under ConceptRef, and
        ' the new project is read back from that session's ProjectRef only when the dialog returns
        ' OK.
        Using wizard As New AeroWizard
            With wizard
                .Title = "Add a project"
                .HeaderImage = Resources.Project.Images.product_in_proccess_48
                .Frame.WizardSession.Add("ConceptRef", Concept)
                .Frame.Go(GetType(ProjectSelectCreateAction))
                If .ShowDialog(ParentForm) = Windows.Forms.DialogResult.OK Then
                    ProjectName = .Frame.GetSession(Of Project)("ProjectRef").Name
                    With Concept
                        'projects
                        .LoadProjects(False)
                        ' Reload so the new project appears, keeping the Member ticks. The search
                        ' text is then set to the new project's name and the grid filtered by it.
                        WizardUtilities.ReloadKeepingTicks(dgvSearchResults, "ProjectId", "AssociateSite", AddressOf LoadData)
                        txtSearchWords.Text = ProjectName
                        ' Setting Text raises TextChanged only when the value changes, so this
                        ' call makes sure the filter is applied even if the box already held that
                        ' name.
                        ApplyFilter()
                    End With
                End If
            End With
        End Using
    End Sub

    Private m_AdvancedSearchForm As ProjectAdvancedSearchForm = Nothing
    Private Sub lnkAdvancedSearch_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdvancedSearch.LinkClicked
        ' A form that is still visible is reused; a new one is made when there is none or the
        ' previous one was hidden.
        If m_AdvancedSearchForm Is Nothing OrElse m_AdvancedSearchForm.Visible = False Then
            m_AdvancedSearchForm = New ProjectAdvancedSearchForm(Concept, txtSearchWords.Text)
            ' Both the search box and this form set the same DataView.RowFilter, so whichever
            ' fires last decides which rows are shown.
            AddHandler m_AdvancedSearchForm.FilterChanged, AddressOf ApplyFilter
            m_AdvancedSearchForm.Location = ParentForm.Location
            m_AdvancedSearchForm.Show(ParentForm)
        End If
    End Sub

    Private Sub dgvSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearchResults.CellDoubleClick
        ' A double-click on the header row gives RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        If AssociateProjectMode Then
            ' In associate mode a double-click only flips the Member tick and never navigates.
            dgvSearchResults.Rows(e.RowIndex).Cells("AssociateSite").Value = Not dgvSearchResults.Rows(e.RowIndex).Cells("AssociateSite").Value
        Else
            Dim Row As DataGridViewRow = dgvSearchResults.Rows.Item(e.RowIndex)
            If Not m_AdvancedSearchForm Is Nothing AndAlso Not m_AdvancedSearchForm.IsDisposed Then
                m_AdvancedSearchForm.Hide()
                m_AdvancedSearchForm.Dispose()
            End If
            Select Case WizardMode
                Case Wizards.WizardUtilities.WizardMode.WizardCopy
                    ' In copy mode CreateProject is given the selected project, and its result
                    ' becomes ProjectRef before the name entry page.
                    Project = Concept.CreateProject(Concept.Projects.Item(New Guid(Row.Cells("ProjectId").Value.ToString)))
                    Frame.Go(GetType(ProjectEnterName))
                Case Else
                    Project = Concept.Projects.Item(New Guid(Row.Cells("ProjectId").Value.ToString))
                    Frame.Go(GetType(ProjectSelectModifyAction))
            End Select
        End If
    End Sub

    ''' <summary>
    ''' A fresh table is built on each call. Every column except the image and AssociateSite is
    ''' untyped and so holds strings; dates, years and months are stored as text.
    ''' </summary>
    Private Sub LoadData()
        Dim dt As New DataTable
        Dim statusImage As System.Drawing.Image
        dt.Columns.Add("GroupEnabledImage", GetType(System.Drawing.Bitmap))
        dt.Columns.Add("ProjectName")
        dt.Columns.Add("ProjectId")
        dt.Columns.Add("ProjectDescription")
        dt.Columns.Add("DateCreated")
        dt.Columns.Add("CreatedYear")
        dt.Columns.Add("CreatedMonth")
        dt.Columns.Add("DateModified")
        dt.Columns.Add("ModifiedYear")
        dt.Columns.Add("ModifiedMonth")
        dt.Columns.Add("Enabled")
        ' Typed as Boolean so the grid shows a check box and PageLeave can compare the value with
        ' True.
        dt.Columns.Add("AssociateSite", GetType(Boolean))
        With Concept
            .LoadProjects(False)
        End With

        statusImage = Nothing

        ' The two loops differ only in the last value: the site's current membership here, and
        ' always False in the other loop.
        If AssociateProjectMode Then
            ' This makes the grid editable so the Member ticks can change; the other columns are
            ' made read-only one by one below.
            dgvSearchResults.ReadOnly = False
            For Each Project As Project In Concept.Projects
                If Project.Disabled = True Then
                    statusImage = m_secure_yellow_16x16
                Else
                    statusImage = m_secure_green_16x16
                End If
                ' The values must follow the column order defined above, so adding a column means
                ' changing both Rows.Add calls.
                dt.Rows.Add(statusImage, Project.Name, Project.ID, Project.Description, Project.CreatedDate.ToShortDateString, Project.CreatedDate.Year, Project.CreatedDate.Month, Project.LastModified.ToShortDateString, Project.LastModified.Year, Project.LastModified.Month, Not Project.Disabled, AssociateProjectSite.Projects.Contains(Project.ID))
            Next
        Else
            For Each Project As Project In Concept.Projects
                If Project.Disabled = True Then
                    statusImage = m_secure_yellow_16x16
                Else
                    statusImage = m_secure_green_16x16
                End If
                dt.Rows.Add(statusImage, Project.Name, Project.ID, Project.Description, Project.CreatedDate.ToShortDateString, Project.CreatedDate.Year, Project.CreatedDate.Month, Project.LastModified.ToShortDateString, Project.LastModified.Year, Project.LastModified.Month, Not Project.Disabled, False)
            Next
        End If


        ' Binding through a DataView lets ApplyFilter change RowFilter without rebuilding the
        ' table.
        Dim dv As New DataView(dt)
        dgvSearchResults.DataSource = dv

        With dgvSearchResults
            .Columns.Item("GroupEnabledImage").HeaderText = String.Empty
            .Columns.Item("GroupEnabledImage").ReadOnly = True
            .Columns.Item("GroupEnabledImage").Width = 18
            .Columns.Item("ProjectName").HeaderText = "Name"
            .Columns.Item("ProjectName").ReadOnly = True
            .Columns.Item("ProjectName").Width = 200
            .Columns.Item("ProjectId").Visible = False
            .Columns.Item("ProjectDescription").HeaderText = "Description"
            ' Description takes whatever width the fixed-width columns leave.
            .Columns.Item("ProjectDescription").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns.Item("ProjectDescription").ReadOnly = True
            .Columns.Item("DateCreated").HeaderText = "Created"
            .Columns.Item("DateCreated").ReadOnly = True
            .Columns.Item("DateModified").HeaderText = "Modified"
            .Columns.Item("DateModified").ReadOnly = True
            .Columns.Item("CreatedYear").Visible = False
            .Columns.Item("CreatedMonth").Visible = False
            .Columns.Item("ModifiedYear").Visible = False
            .Columns.Item("ModifiedMonth").Visible = False
            .Columns.Item("Enabled").ReadOnly = True
            .Columns.Item("Enabled").Visible = False
            If AssociateProjectMode Then
                .Columns.Item("AssociateSite").HeaderText = "Member"
                .Columns.Item("AssociateSite").Visible = True
            Else
                .Columns.Item("AssociateSite").Visible = False
            End If
            .Columns.Item("AssociateSite").SortMode = DataGridViewColumnSortMode.Automatic
        End With
    End Sub

    ''' <summary>
    ''' For example, the text abc gives "(ProjectName LIKE '%abc%' OR ProjectDescription LIKE
    ''' '%abc%')". Empty text gives '%%', which matches every row whose name or description is not
    ''' null. The text is passed through StringUtilities.GetSQLSafeString before it is inserted.
    ''' </summary>
    Private Sub ApplyFilter()
        'do this through formatting the string that will be passed as a filter to the
        ' overloaded method.
        ApplyFilter(String.Format("(ProjectName LIKE '%{0}%' OR ProjectDescription LIKE '%{0}%')", _
                                  StringUtilities.GetSQLSafeString(txtSearchWords.Text)))
    End Sub

    ''' <summary>
    ''' This does nothing before LoadData has bound a view. Any exception from setting RowFilter is
    ''' swallowed, so a filter the DataView cannot parse does not stop the page.
    ''' </summary>
    Private Sub ApplyFilter(ByVal NewFilter As String)
        'this checks only for null.  If the datasource is changed in the
        'LoadData() call, then this doesn't need to be changed accordingly
        If dgvSearchResults.DataSource Is Nothing = False Then
            Try
                CType(dgvSearchResults.DataSource, DataView).RowFilter = NewFilter

            Catch ex As Exception
                'do nothing
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The header text is always set. In associate mode the title depends on the
    ''' AssociateSiteGroupMode flag, and the header uses the site's name with the managing or adding
    ''' format chosen by WizardMode. Outside associate mode, only copy and modify set a title; any
    ''' other mode keeps the existing one.
    ''' </summary>
    Private Sub SetControlPropertiesFromResource()
        lblHeaderText.Text = "Search by project name or description"
        If AssociateProjectMode Then
            If Frame.WizardSession.Contains("AssociateSiteGroupMode") AndAlso Frame.GetSession(Of Boolean)("AssociateSiteGroupMode") Then
                Title = "Subscribe this site to one or more projects"
                If Frame.GetSession(Of Wizards.WizardUtilities.WizardMode)("WizardMode") = Wizards.WizardUtilities.WizardMode.WizardModify Then
                    HeaderTitle = String.Format(Wizards.Resources.Generic.Text.WizardHeader_Managing, Frame.GetSession(Of Site)("SiteRef").Name)
                Else
                    HeaderTitle = String.Format(Wizards.Resources.Generic.Text.WizardHeader_Adding, Frame.GetSession(Of Site)("SiteRef").Name)
                End If
            Else
                Title = "Select the project you want to associate"
            End If
            ' NextPage is set only in associate mode. In the other modes, navigation goes through
            ' Frame.Go in the double-click handler.
            NextPage = AssociateProjectNextPage
        Else
            Select Case WizardMode
                Case Wizards.WizardUtilities.WizardMode.WizardCopy
                    Title = "Select the project you want to copy"
                Case Wizards.WizardUtilities.WizardMode.WizardModify
                    Title = "Select the project you want to manage"
            End Select
        End If
        cmdAddProject.Description = String.Format(Resources.Generic.Text.CmdAddObjectDescription, "project")
        cmdAddProject.Image = Resources.Project.Images.project_add_48x48
    End Sub

#End Region
End Class
