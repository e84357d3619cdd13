' Wizard page that collects a deployment date and time and stores the schedule in the shared
' wizard session. Load names the review page as next and flags the page for validation.
' ValidateForm rejects a future schedule that falls in the past. The leave handler merges the two
' pickers into one timestamp and records the schedule type, copying the timestamp onto the deploy
' parameters object for future deployments.
Imports System.Text
Imports Cyvofen.MELVAVEL.DataObjects

<System.ComponentModel.ToolboxItem(False)> _
Public Class DeploymentIWaySetSchedule

#Region " Properties "
    ''' <summary>
    ''' Backed by the session key "ConceptRef", so the value is shared with other pages of the same
    ''' wizard.
    ''' </summary>
    Private Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
        Set(ByVal value As Concept)
            Me.Frame.WizardSession("ConceptRef") = value
        End Set
    End Property
#End Region

    Private Sub DeploymentScheduleIWay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        NextPage = GetType(DeploymentIWayReview)
        MustValidateForm = True
        ' Defaulting to tomorrow lets a future schedule pass validation unchanged.
        dtDate.Value = DateTime.Now.AddDays(1)
    End Sub

    Private Sub DeploymentScheduleIWay_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        Me.Title = "Select the date and time the deployment should occur"
    End Sub
    Private Sub DeploymentScheduleIWay_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave
        ' Year, month and day come from dtDate and hour, minute and second from dtTime, so any
        ' milliseconds are dropped.
        Dim ScheduleDateTime As Object = New Date(dtDate.Value.Year, dtDate.Value.Month, dtDate.Value.Day, dtTime.Value.Hour, dtTime.Value.Minute, dtTime.Value.Second)
        Frame.WizardSession("IWayScheduleDateTime") = ScheduleDateTime
        Dim oDeployParametersObject As DeployParametersObject = TryCast(Frame.WizardSession("DeployParameterObject"), DeployParametersObject)
        ' Without a parameters object the timestamp is still stored, but the schedule type is not.
        If oDeployParametersObject IsNot Nothing Then
            If chkDeployFuture.Checked Then
                Me.Frame.WizardSession("IWayScheduleType") = "deployfuture"
                oDeployParametersObject.ExportDateTime = CDate(ScheduleDateTime)
                Frame.WizardSession("DeployParameterObject") = oDeployParametersObject
            ElseIf chkDeployNow.Checked Then
                Me.Frame.WizardSession("IWayScheduleType") = "deploynow"
            End If
        End If
    End Sub

#Region " Overrides "

    Public Overrides Function ValidateForm() As Boolean
        Dim success As Boolean = True
        Dim errors As New StringBuilder()
        If chkDeployFuture.Checked Then
            ' Round-tripping through short date strings drops the time part, so only calendar days
            ' are compared.
            If CDate(dtDate.Value.ToShortDateString) < CDate(Date.Now.ToShortDateString) Then
                errors.AppendLine("Date cannot be in the past.")
                success = False
            ElseIf CDate(dtDate.Value.ToShortDateString) = CDate(Date.Now.ToShortDateString) Then
                ' Short time strings usually stop at the minute, so a time earlier in the current
                ' minute still passes.
                If CDate(dtTime.Value.ToShortTimeString) < CDate(Date.Now.ToShortTimeString) Then
                    errors.AppendLine("Date and Time cannot be in the past.")
                    success = False
                End If
            End If
        End If
        lblErrorMessage.Text = errors.ToString
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0
        Return success

    End Function
#End Region

End Class
