' Shows a read-only summary of the deployment choices collected by earlier wizard pages before the
' next page generates, and possibly schedules, the deployment. Each time the page is entered, it
' reads the wizard session to build two text blocks and rebuilds a grid of target sites sorted by
' site number. Load fixes the following page, and the private properties read the selected objects
' from the session. Earlier pages must have set "DeployTo", "DeploymentType" and the matching
' reference keys.
Option Explicit On

Imports System.Text

Imports TorreTo.Data
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

Public Class DeploymentIWayReview

#Region " Events "

    Private Sub DeploymentIWayReview_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set the Dock property to Fill Parent
        Me.Dock = DockStyle.Fill
        ' Set once at load, so Next leads to the export page whatever was chosen.
        Me.NextPage = GetType(DeploymentProcessExport)

    End Sub

    Private Sub DeploymentIWayReview_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter

        Me.Title = "Review your selections"
        ' The schedule type is compared as stored, without lowercasing, so only an exact
        ' "deployfuture" selects the scheduling text.
        If Me.Frame.WizardSession("IWayScheduleType") = "deployfuture" Then
            lblClickNext.Text = "Click next to generate and schedule the deployment."
        Else
            lblClickNext.Text = "Click next to generate the deployment."
        End If

        Dim sbReview1 As New StringBuilder()
        sbReview1.AppendLine("Concept")
        sbReview1.AppendLine(String.Format("     -{0}", Concept.Name))
        sbReview1.AppendLine(" ")

        sbReview1.AppendLine("Deploy To")

        ' The target is lowercased, so "Site" and "SITE" both match. Any other value leaves the
        ' heading with no entry under it.
        Select Case LCase(CStr(Frame.WizardSession("DeployTo")))
            Case "site"
                sbReview1.AppendLine(String.Format("     -Site {0}", DeploymentSite.Name))
                Exit Select
            Case "multisite"
                sbReview1.AppendLine(String.Format("     -Multiple Sites ({0})", SiteList.Count.ToString()))
                Exit Select
            Case "sitegroup"
                sbReview1.AppendLine(String.Format("     -Site Group {0}", DeploymentSiteGroup.Name))
                Exit Select
        End Select
        sbReview1.AppendLine(" ")

        sbReview1.AppendLine("Scheduled")
        Select Case Me.Frame.WizardSession("IWayScheduleType")
            Case "deployfuture"
                ' The stored value must be a DateTime, or DirectCast throws. The date is shown in
                ' long form and the time in short form, for example a long weekday-and-month date
                ' followed by "10:30 AM".
                sbReview1.AppendLine(String.Format("     - {0} at {1}", DirectCast(Me.Frame.WizardSession("IWayScheduleDateTime"), DateTime).ToLongDateString, DirectCast(Me.Frame.WizardSession("IWayScheduleDateTime"), System.DateTime).ToShortTimeString))
            Case Else
                sbReview1.AppendLine("     -Deploy Now")
        End Select

        Dim sbReview2 As New StringBuilder()
        sbReview2.AppendLine("Deployment Option")

        ' Only the first option with a non-Nothing key is reported, checked in this order: IWay,
        ' then Lpad, then the data folder path.
        If Me.Frame.WizardSession("IWay") IsNot Nothing Then
            sbReview2.AppendLine("     -Enhanced Deployment")
        ElseIf Me.Frame.WizardSession("Lpad") IsNot Nothing Then
            sbReview2.AppendLine("     -Exporting to rockets")
        Else
            sbReview2.AppendLine(String.Format("     -Exporting to path ({0})", Me.Frame.WizardSession("DataFolder")))
        End If

        sbReview2.AppendLine(" ")

        sbReview2.AppendLine("Deployment Type")
        ' "DeploymentType" must be present, since ToString is called on it directly. An
        ' unrecognised value adds only the heading.
        Select Case Me.Frame.WizardSession("DeploymentType").ToString.ToLower
            Case "deployall"
                sbReview2.AppendLine("     -Deploying all menu screens, items, and price updates")
            Case "deployitemsandprices"
                sbReview2.AppendLine("     -Deploying items and price updates")
            Case "updatepricesonly"
                sbReview2.AppendLine("     -Deploying price updates")
            Case "taxrates"
                sbReview2.AppendLine("     -Deploying tax rates")
        End Select

        lblReview1.Text = sbReview1.ToString
        lblReview2.Text = sbReview2.ToString

        ' Sorting happens after LoadData because the grid's columns exist only once its DataSource
        ' is bound.
        Me.LoadData()
        Me.dgvSearchResults.Sort(Me.dgvSearchResults.Columns("SiteNumber"), System.ComponentModel.ListSortDirection.Ascending)

    End Sub

    Private Sub DeploymentIWayReview_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave

    End Sub

#End Region

#Region " Helper Methods "

    ''' <summary>
    ''' Loads the Sites in data grid view
    ''' </summary>
    Private Sub LoadData()

        ' The columns are added without a type, so they hold strings. Site numbers therefore sort
        ' as text, which puts "10" before "9".
        Dim dtSearchResults As New DataTable()
        dtSearchResults.Columns.Add("SiteName")
        dtSearchResults.Columns.Add("SiteNumber")
        dtSearchResults.Columns.Add("SiteState")

        ' Determine the sites to deploy to

        Select Case LCase(CStr(Frame.WizardSession("DeployTo")))
            Case "site"
                ' TryCast gives Nothing for a missing or differently typed session entry, so the
                ' grid is left empty instead of throwing.
                Dim oSite As Site = TryCast(Frame.WizardSession("SiteRef"), Site)
                If oSite IsNot Nothing Then
                    dtSearchResults.Rows.Add(New Object() {oSite.Name, oSite.SiteNumber, oSite.Address.State})
                End If
                Exit Select
            Case "multisite"
                Dim oSite As Site
                ' Lists every site in the session list in stored order. The grid sort reorders
                ' them afterwards.
                For Each oSite In SiteList
                    dtSearchResults.Rows.Add(New Object() {oSite.Name, oSite.SiteNumber, oSite.Address.State})
                Next oSite
                Exit Select
            Case "sitegroup"
                Dim oSiteGroup As SiteGroup
                Dim oSite As Site
                ' A missing group adds no rows. An existing group adds one row per member site.
                oSiteGroup = TryCast(Frame.WizardSession("SiteGroupRef"), SiteGroup)
                If oSiteGroup IsNot Nothing Then
                    For Each oSite In oSiteGroup.Sites
                        dtSearchResults.Rows.Add(New Object() {oSite.Name, oSite.SiteNumber, oSite.Address.State})
                    Next oSite
                End If
                Exit Select
        End Select


        Dim dvSearchResults As New DataView(dtSearchResults)
        ' Binding through a DataView lets the grid sort its rows without changing the table.
        Me.dgvSearchResults.DataSource = dvSearchResults

        ' The column names must match those added to the DataTable, because the grid generates its
        ' columns from the bound view.
        With Me.dgvSearchResults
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


    ''' <summary>
    ''' Returns the reference to the Concept selected in the Deployment Wizard.
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            ' This is re-read from the session on every access, so it reflects whatever earlier
            ' pages stored most recently.
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property DeploymentSite() As Site
        Get
            Return Frame.GetSession(Of Site)("SiteRef")
        End Get
    End Property

    Private ReadOnly Property SiteList() As List(Of Site)
        Get
            ' Used both for the count shown in the summary and for the rows loaded into the grid.
            Return Frame.GetSession(Of List(Of Site))("SiteListRef")
        End Get
    End Property

    Private ReadOnly Property DeploymentSiteGroup() As SiteGroup
        Get
            Return Frame.GetSession(Of SiteGroup)("SiteGroupRef")
        End Get
    End Property

#End Region

End Class
