' Shows the concept's applications in a grid with a checkbox column and turns the user's choice
' into the deployment targets for the next wizard page. On entry, LoadData builds a fresh table
' from Concept.Applications and binds it, and earlier choices are checked again from the
' "DIFSApplications" session entry. ValidateForm rebuilds the chosen application list from the
' grid. It takes its sites from the session's "DeployTo", "SiteRef" and "SiteGroupRef" values,
' then gathers the workstations in those sites that carry a chosen application. On leave, the page
' writes the workstation, site and application lists that ValidateForm left in the fields into the
' wizard session.
Imports System.Windows.Forms.DataGridViewCellStyle
Imports System.Windows.Forms.DataGridViewElementStates
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Data
<System.ComponentModel.ToolboxItem(False)> _
Public Class DeploymentDIFSSelectApplications
    Inherits TorreTo.Shell.Wizard.WizardPage

    ''' <summary>
    ''' Both shield bitmaps are built once per page and the same instance goes into every row's
    ''' image cell, so they are disposed only in the Disposed handler.
    ''' </summary>
    Private m_secure_green_16x16 As New Bitmap(Resources.Shields.secure_green_16x16)
    Private m_secure_yellow_16x16 As New Bitmap(Resources.Shields.secure_yellow_16x16)
    Private m_applications As New List(Of CyvoFen.MELVAVEL.DataObjects.Application)

    ''' <summary>
    ''' Filled only by ValidateForm, so the lists published on leave reflect the last validation
    ''' run, not the current grid state.
    ''' </summary>
    Private m_workstations As New List(Of Workstation)
    Private m_sites As New List(Of Site)

#Region " Properties "

    Private Property Concept() As Concept
        Get
            ' The concept lives in the wizard session under "ConceptRef", so every page of the
            ' wizard shares the same object.
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
        Set(ByVal value As Concept)
            Frame.WizardSession("ConceptRef") = value
        End Set
    End Property

#End Region

#Region " Event Methods "

    Private Sub DeploymentDIFSSelectApplications_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
        NextPage = GetType(DeploymentDIFSReview)
        MustValidateForm = True
    End Sub

    Private Sub DeploymentDIFSSelectApplications_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        m_secure_green_16x16.Dispose()
        m_secure_yellow_16x16.Dispose()
    End Sub

    ''' <summary>
    ''' Each entry rebinds a new table, so the name sort must be applied after LoadData or it would
    ''' be lost.
    ''' </summary>
    Private Sub DeploymentDIFSSelectApplications_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Title = "Select the application that uses this configuration"
        LoadData()

        dgvSearchResults.Sort(dgvSearchResults.Columns("ApplicationName"), System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    Private Sub DeploymentDIFSSelectApplications_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        'Create a collection of the workstations to deploy application to

        Frame.WizardSession("DIFSWorkstations") = m_workstations
        Frame.WizardSession("DIFSSites") = m_sites
        m_applications.Clear()
        ' Walks the underlying table rather than the view, so every row is read whatever the
        ' grid's sort. The string ApplicationId is turned back into a Guid to look the application
        ' up in the concept.
        For Each row As DataRow In CType(dgvSearchResults.DataSource, DataView).Table.Rows
            If row("AssociateApplication") = True Then
                m_applications.Add(Concept.Applications(New Guid(row("ApplicationId").ToString)))
            End If
        Next

        Frame.WizardSession("DIFSApplications") = m_applications
    End Sub

    Public Overrides Function ValidateForm() As Boolean
        Dim isValid As Boolean = True
        Dim errorText As New System.Text.StringBuilder

        'Make sure the user chooses at least one application before continuing
        m_applications.Clear()
        ' Rebuilt here so validation judges the checkboxes as they are now, not as they were on
        ' the last leave.
        For Each row As DataRow In CType(dgvSearchResults.DataSource, DataView).Table.Rows
            If row("AssociateApplication") = True Then
                m_applications.Add(Concept.Applications(New Guid(row("ApplicationId").ToString)))
            End If
        Next

        If m_applications.Count = 0 Then
            errorText.AppendLine("At least one application must be selected to schedule a deployment")
            isValid = False
        Else
            m_sites.Clear()
            ' The value is lowercased so "Site" or "SITE" also match. Any other value adds no
            ' sites, which later leads to the "No workstations" error.
            Select Case LCase(Frame.WizardSession("DeployTo"))
                Case "site"
                    'We need to warn the user if there are no workstations in this site
                    If CType(Frame.WizardSession("SiteRef"), Site).Workstations.Count = 0 Then
                        errorText.AppendLine("This site has no workstations configured, please add at least one workstatoin to this site and try again")
                        isValid = False
                    Else
                        m_sites.Add(CType(Frame.WizardSession("SiteRef"), Site))
                    End If

                Case "sitegroup"
                    'We need to warn the user if this sitegroup has no sites
                    If CType(Frame.WizardSession("SiteGroupRef"), SiteGroup).Sites.Count = 0 Then
                        errorText.AppendLine("This site group has no sites configured, please add at least one site and add at least one workstatoin to this site and try again")
                        isValid = False
                    Else
                        For Each s As Site In CType(Frame.WizardSession("SiteGroupRef"), SiteGroup).Sites
                            m_sites.Add(s)
                        Next
                    End If
            End Select
            ' Example: site A holds ws1 (apps X, Y) and site B holds ws2 (app Z). With X and Y
            ' selected, ws1 matches twice but is kept once, ws2 is skipped, and the result is
            ' [ws1].
            If isValid Then
                'The user has at least selected one application, and at least some of the sites, select those workstations associated with the application(s)
                m_workstations.Clear()
                For Each site As Site In m_sites
                    For Each workstation As Workstation In site.Workstations
                        For Each queryapp As CyvoFen.MELVAVEL.DataObjects.Application In m_applications
                            For Each wsapp As CyvoFen.MELVAVEL.DataObjects.Application In workstation.Applications
                                If queryapp.ID = wsapp.ID Then
                                    ' Stops a workstation being listed twice when it runs several
                                    ' selected applications.
                                    If Not m_workstations.Contains(workstation) Then     'If the current workstation is not in the target collection, add it....
                                        m_workstations.Add(workstation)
                                    End If
                                End If
                            Next
                        Next
                    Next
                Next

                ' Reached when no workstation in the chosen sites runs any selected application,
                ' or when no sites were gathered at all.
                If m_workstations.Count = 0 Then
                    errorText.AppendLine("No workstations were found for the application(s) you selected in this site group, please configure at least one workstation for a site in this site group to use the application(s) you selected.")
                    isValid = False
                Else

                End If
            End If
        End If

        lblErrorMessage.Text = errorText.ToString
        ' Each validation replaces the earlier message, and the label is hidden again once
        ' validation passes with no text.
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0
        Return isValid
    End Function


#End Region

#Region " Private Functions "

    Private Sub LoadData()
        Dim dt As New DataTable
        ' Only the image and checkbox columns are typed. The rest default to strings, which is why
        ' IDs are compared as text and parsed back into Guids elsewhere.
        dt.Columns.Add("GroupEnabledImage", GetType(Bitmap))
        dt.Columns.Add("ApplicationName")
        dt.Columns.Add("ApplicationId")
        dt.Columns.Add("ApplicationDescription")
        dt.Columns.Add("DateCreated")
        dt.Columns.Add("CreatedYear")
        dt.Columns.Add("CreatedMonth")
        dt.Columns.Add("DateModified")
        dt.Columns.Add("ModifiedYear")
        dt.Columns.Add("ModifiedMonth")
        dt.Columns.Add("Enabled")
        dt.Columns.Add("AssociateApplication", GetType(Boolean))

        Concept.LoadApplications(False)

        Dim icon As Image = Nothing
        ' The grid is made editable so the Select checkbox can be toggled, and each visible data
        ' column is locked one by one below.
        dgvSearchResults.ReadOnly = False
        For Each application As CyvoFen.MELVAVEL.DataObjects.Application In Concept.Applications
            If application.Disabled Then
                icon = m_secure_yellow_16x16
            Else
                icon = m_secure_green_16x16
            End If
            ' Values are positional and must follow the column order added above. The last value
            ' starts every row unchecked until earlier choices are restored.
            dt.Rows.Add( _
                     icon _
                     , application.Name _
                     , application.ID _
                     , application.Description _
                     , application.CreatedDate.ToShortDateString _
                     , application.CreatedDate.Year _
                     , application.CreatedDate.Month _
                     , application.ModifiedDate.ToShortDateString _
                     , application.ModifiedDate.Year _
                     , application.ModifiedDate.Month _
                     , Not application.Disabled _
                     , False)
        Next
        Dim dv As New DataView(dt)
        dgvSearchResults.DataSource = dv

        With dgvSearchResults
            .Columns("GroupEnabledImage").HeaderText = String.Empty
            .Columns("GroupEnabledImage").ReadOnly = True
            .Columns("GroupEnabledImage").Width = 18
            .Columns("ApplicationName").HeaderText = "Name"
            .Columns("ApplicationName").ReadOnly = True
            .Columns("ApplicationName").Width = 200
            .Columns("ApplicationId").Visible = False
            .Columns("ApplicationDescription").HeaderText = "Description"
            .Columns("ApplicationDescription").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns("ApplicationDescription").ReadOnly = True
            .Columns("DateCreated").HeaderText = "Created"
            .Columns("DateCreated").ReadOnly = True
            .Columns("DateModified").HeaderText = "Modified"
            .Columns("DateModified").ReadOnly = True
            .Columns("CreatedYear").Visible = False
            .Columns("CreatedMonth").Visible = False
            .Columns("ModifiedYear").Visible = False
            .Columns("ModifiedMonth").Visible = False
            .Columns("Enabled").ReadOnly = True
            .Columns("Enabled").Visible = False
            .Columns("AssociateApplication").HeaderText = "Select"
            .Columns("AssociateApplication").Visible = True
            ' Lets the user sort by the checkbox to bring the selected applications together.
            .Columns("AssociateApplication").SortMode = DataGridViewColumnSortMode.Automatic
        End With

        ' Restores the checks when the user returns to this page. Each row whose text ID equals a
        ' saved application's ID.ToString is checked again, and IDs with no matching row are
        ' ignored.
        If Frame.WizardSession.Contains("DIFSApplications") Then
            For Each row As DataRow In CType(dgvSearchResults.DataSource, DataView).Table.Rows
                For Each app As CyvoFen.MELVAVEL.DataObjects.Application In CType(Frame.WizardSession("DIFSApplications"), List(Of CyvoFen.MELVAVEL.DataObjects.Application))
                    If row("ApplicationId") = app.ID.ToString Then
                        row("AssociateApplication") = True
                    End If
                Next
            Next
        End If

    End Sub

#End Region

End Class
