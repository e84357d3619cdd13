' Collects when a DIFS deployment should run, checks that the chosen date is not in the past, and
' works out which workstations at the chosen site or site group carry the configured
' Communications Server Target Application. ValidateForm fills the application, site and
' workstation lists from the Concept and from "DeployTo", "SiteRef" or "SiteGroupRef" in the
' wizard session. The page-leave handler then copies those lists to the session together with the
' schedule date, type and immediate flag. The lists hold whatever the last ValidateForm call
' produced, so validation has to run before leaving for the session to get current data.
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports System.Text

Public Class DeploymentDIFSSetScheduleDIFS
    Inherits TorreTo.Shell.Wizard.WizardPage

#Region "Private Members"

    ''' <summary>
    ''' Filled only by ValidateForm and published to the session on page leave; these three lists
    ''' are the page's output.
    ''' </summary>
    Private m_applications As New List(Of Application)
    Private m_workstations As New List(Of Workstation)
    Private m_sites As New List(Of Site)

#End Region

#Region "Constructor"

    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

#Region "Session Properties"

    ''' <summary>
    ''' Gets or sets the Concept.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Private Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
        Set(ByVal value As Concept)
            Frame.WizardSession("ConceptRef") = value
        End Set
    End Property

#End Region

#Region "Form Events"

    Private Sub DeploymentScheduleDIFS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill

        ' Leads to the review page, and MustValidateForm asks the frame to run ValidateForm.
        Me.NextPage = GetType(DeploymentDIFSReview)
        MustValidateForm = True

        ' Set next day as start day.
        dtDate.Value = DateTime.Now.AddDays(1)
    End Sub

    Private Sub DeploymentScheduleDIFS_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        Me.Title = "Select the date and time the deployment should occur"
    End Sub

    Private Sub DeploymentScheduleDIFS_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave
        ' Set object model instance with date and time from form.
        Frame.WizardSession("DIFSScheduleDateTime") = New DateTime(dtDate.Value.Year, dtDate.Value.Month, dtDate.Value.Day, dtTime.Value.Hour, dtTime.Value.Minute, dtTime.Value.Second)

        ' If neither option is checked, any earlier "DIFSScheduleType" value in the session stays
        ' as it was.
        If chkDeployFuture.Checked Then

            Frame.WizardSession("DIFSScheduleType") = "deployfuture"
        ElseIf chkDeployNow.Checked Then

            Frame.WizardSession("DIFSScheduleType") = "deploynow"
        End If

        If chkImmediate.Checked Then

            ' Stored as the strings "true" or "false", not as a Boolean.
            Frame.WizardSession("DIFSImmediate") = "true"
        Else

            Frame.WizardSession("DIFSImmediate") = "false"
        End If

        ' Put the following items on the session..
        ' Workstations
        Frame.WizardSession("DIFSWorkstations") = m_workstations

        Frame.WizardSession("DIFSSites") = m_sites

        Frame.WizardSession("DIFSApplications") = m_applications
    End Sub

#End Region

#Region "Public Methods"

    Public Overrides Function ValidateForm() As Boolean
        Dim isValid As Boolean

        isValid = True

        ' Create new instance of string builder to build error messages.
        Dim errors As New StringBuilder()

        ' The past-date check applies only to a future deployment. Round-tripping through short
        ' date and time strings strips the other component, so dates compare by day and times
        ' compare at the precision of the short time format. For example, a time of 14:05 picked
        ' at 14:05:30 is usually not earlier and passes.
        If chkDeployFuture.Checked Then
            If CDate(dtDate.Value.ToShortDateString) < CDate(Date.Now.ToShortDateString) Then
                errors.AppendLine("Date cannot be in the past.")
                isValid = False
            ElseIf CDate(dtDate.Value.ToShortDateString) = CDate(Date.Now.ToShortDateString) Then
                If CDate(dtTime.Value.ToShortTimeString) < CDate(Date.Now.ToShortTimeString) Then
                    errors.AppendLine("Date and Time cannot be in the past.")
                    isValid = False
                End If
            End If
        End If


        Dim site As Site
        Dim workstation As Workstation
        Dim application As Application

        ' Make sure we have an application set
        If Me.Concept.DIFSApplicationID = Guid.Empty Then

            errors.AppendLine("Communications Server Target Application not set, please check your setup under Tools->Options.")
            isValid = False

        ElseIf Not Me.Concept.Applications.Contains(Me.Concept.DIFSApplicationID) Then

            errors.AppendLine("Communications Server Target Application not found, please check your setup under Tools->Options.")
            isValid = False

        Else

            ' Reset the application array
            m_applications.Clear()

            m_applications.Add(Me.Concept.Applications(Me.Concept.DIFSApplicationID))

            ' Find all the destination sites
            m_sites.Clear()

            ' Any value other than "site" or "sitegroup", including a missing one, matches no
            ' case. That leaves m_sites empty and ends in the no-workstations error below.
            Select Case LCase(DirectCast(Frame.WizardSession("DeployTo"), String))
                Case "site"
                    Dim destinationSite As Site = CType(Me.Frame.WizardSession("SiteRef"), Site)

                    If destinationSite.Workstations.Count = 0 Then

                        errors.AppendLine("This site has no workstations configured, please add at least one workstation to this site and try again")
                        isValid = False

                        ' Jumps past the workstation search so that this message alone is shown.
                        GoTo ShowErrors

                    Else

                        m_sites.Add(destinationSite)

                    End If

                Case "sitegroup"
                    Dim destinationSiteGroup As SiteGroup = CType(Me.Frame.WizardSession("SiteGroupRef"), SiteGroup)

                    If (destinationSiteGroup.Sites.Count = 0) Then

                        errors.AppendLine("This site group has no sites configured, please add at least one site and add at least one workstatoin to this site and try again")
                        isValid = False

                        GoTo ShowErrors

                    Else

                        For Each site In destinationSiteGroup.Sites

                            m_sites.Add(site)

                        Next

                    End If
            End Select

            ' Find all the workstations that reside at our destination sites
            m_workstations.Clear()

            ' A workstation qualifies when any of its applications has the same ID as a target
            ' application; the match is by ID, not by object. The Contains check, which uses
            ' List.Contains equality, keeps a workstation that is reached twice from being added
            ' again, for example one listed under two sites of a group.
            For Each site In m_sites

                For Each workstation In site.Workstations

                    For Each application In m_applications

                        For Each workstationApplication As Application In workstation.Applications

                            If application.ID = workstationApplication.ID Then

                                ' Add the workstation to our workstations list if it's not already there
                                If Not m_workstations.Contains(workstation) Then

                                    m_workstations.Add(workstation)

                                End If

                            End If

                        Next

                    Next

                Next

            Next

            ' Make sure that we found any workstations on the selected sites that are configured with 
            ' our targeted DIFS application.
            If m_workstations.Count = 0 Then

                errors.AppendLine("No workstations were found for the " & _
                    Concept.Applications(Concept.DIFSApplicationID).Name _
                    & " application in this site or site group, please configure at " & _
                    "least one workstation for this site or a site in this site group to use " & _
                    "the  " & Concept.Applications(Concept.DIFSApplicationID).Name & " " & _
                    "application. Also, check your setup under Tools->Options to ensure you have " & _
                    "the correct Communications Server Target Application set.")

                isValid = False

            End If

        End If

ShowErrors:
        ' Show the collected error messages, if any.
        Me.lblErrorMessage.Text = errors.ToString
        ' The label is shown only when at least one message was collected, and it is hidden again
        ' after a passing validation.
        Me.lblErrorMessage.Visible = (Me.lblErrorMessage.Text.Length > 0)

        Return isValid
    End Function

#End Region

End Class
