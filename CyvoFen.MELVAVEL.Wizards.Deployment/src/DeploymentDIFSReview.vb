' Final summary page that reads the job, target and schedule choices stored in the session by
' earlier pages and writes them as indented text, then lists the affected workstations in a
' read-only grid. Validation always passes and leaving stores nothing, so the page only displays
' what was chosen before the export step.
Imports System.ComponentModel
Imports System.Data
Imports TorreTo.Shell.Wizard
Public Class DeploymentDIFSReview

    Private Sub DeploymentDIFSReview_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        NextPage = GetType(DeploymentProcessExport)
    End Sub

    Private Sub DeploymentDIFSReview_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageEnter
        Title = "Review your selections"

        Dim msg As New System.Text.StringBuilder

        msg.AppendLine("Job")
        msg.AppendLine("     -" + Frame.WizardSession("JobNameRef").ToString + ", " + Frame.WizardSession("JobDescriptionRef").ToString)

        ' LCase lets "Site" or "site" match; any other DeployTo value adds no target lines.
        Select Case LCase(Frame.WizardSession("DeployTo"))
            Case "site"
                msg.AppendLine("Site")
                msg.AppendLine("     -" + (CType(Frame.WizardSession("SiteRef"), DataObjects.Site).Name))
            Case "sitegroup"
                msg.AppendLine("Site Group")
                msg.AppendLine("     -" + (CType(Frame.WizardSession("SiteGroupRef"), DataObjects.SiteGroup).Name))
        End Select

        msg.AppendLine("Schedule")
        ' The flags are matched as the exact strings "true"/"false" and
        ' "deployfuture"/"deploynow"; an unmatched value omits its line.
        Select Case Frame.WizardSession("DIFSImmediate")
            Case "true"
                msg.AppendLine("     -Immediate system change:ON")
            Case "false"
                msg.AppendLine("     -Immediate system change:OFF")
        End Select
        Select Case Frame.WizardSession("DIFSScheduleType")
            Case "deployfuture"
                ' The stored value is cast to Date and shown as long date, then short time.
                msg.AppendLine("     -" + CType(Frame.WizardSession("DIFSScheduleDateTime"), Date).ToLongDateString + " at " + CType(Frame.WizardSession("DIFSScheduleDateTime"), Date).ToShortTimeString)
            Case "deploynow"
                msg.AppendLine("     -Deploy Now")
        End Select

        lblReview.Text = msg.ToString
        LoadData()
        ' Sorting has to follow LoadData because the SiteNumber column exists only once the view
        ' is bound; the column holds text, so numbers sort as strings, e.g. "10" before "9".
        dgvSearchResults.Sort(dgvSearchResults.Columns("SiteNumber"), ListSortDirection.Ascending)
    End Sub

    Private Sub DeploymentDIFSReview_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageLeave

    End Sub

    Public Overrides Function ValidateForm() As Boolean
        Return True
    End Function


    ''' <summary>
    ''' Adds one row for each pair of selected site and selected workstation where the site's
    ''' Workstations contains the workstation's ID, so a workstation under no selected site is left
    ''' out and one under two sites appears twice.
    ''' </summary>
    Private Sub LoadData()
        ' load the data table
        Dim dt As New DataTable
        ' Columns are added without a type, so every value is stored as a string.
        dt.Columns.Add("WorkstationName")
        dt.Columns.Add("SiteName")
        dt.Columns.Add("SiteNumber")
        dt.Columns.Add("SiteState")

        For Each deploysite As DataObjects.Site In Frame.WizardSession("DIFSSites")
            For Each deployws As DataObjects.Workstation In Frame.WizardSession("DIFSWorkstations")
                If deploysite.Workstations.Contains(deployws.ID) Then
                    dt.Rows.Add(deployws.Name, deploysite.Name, deploysite.SiteNumber, deploysite.Address.State)
                End If
            Next
        Next

        ' create a data view of the data table
        Dim view As New DataView(dt)

        ' set the data view as the list's data source
        dgvSearchResults.DataSource = view

        ' set column widths
        With dgvSearchResults
            ' All four columns use Fill so they share the grid width, and each is read-only.
            .Columns("WorkstationName").HeaderText = "Workstation"
            .Columns("WorkstationName").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns("WorkstationName").ReadOnly = True

            .Columns("SiteName").HeaderText = "Site"
            .Columns("SiteName").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns("SiteName").ReadOnly = True

            .Columns("SiteNumber").HeaderText = "Number"
            .Columns("SiteNumber").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns("SiteNumber").ReadOnly = True

            .Columns("SiteState").HeaderText = "State"
            .Columns("SiteState").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns("SiteState").ReadOnly = True
        End With
    End Sub
End Class
