' Wizard page that collects a deployment job's name and description and keeps them in the wizard
' session under JobNameRef and JobDescriptionRef. On entering, it restores earlier entries or, on
' a first visit, builds a default from the chosen site or site group plus the current date and
' time. On leaving, the text is written back only if ValidateForm passes.
Imports CyvoFen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.Resources
Imports TorreTo.Shell.Wizard
Imports System.ComponentModel
Imports System.ServiceModel
Imports TorreTo.Data
Imports TorreTo.Shell

Public Class DeploymentDIFSEnterJobName

    ''' <summary>
    ''' Session-backed so the entry survives moving back and forth through the wizard; it stays
    ''' Nothing until the page is first left with valid input.
    ''' </summary>
    Private Property JobNameRef() As String
        Get
            Return Frame.GetSession(Of String)("JobNameRef")
        End Get
        Set(ByVal value As String)
            Frame.WizardSession("JobNameRef") = value
        End Set
    End Property

    Private Property JobDescriptionRef() As String
        Get
            Return Frame.GetSession(Of String)("JobDescriptionRef")
        End Get
        Set(ByVal value As String)
            Frame.WizardSession("JobDescriptionRef") = value
        End Set
    End Property

    Private Sub EnterName_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        MustValidateForm = True
        NextPage = GetType(DeploymentDIFSSetScheduleDIFS)
    End Sub

    Private Sub EnterName_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageEnter
        SetPropertiesFromResource()
        lblErrorMessage.Visible = False
        ' only set the name and description if they have not already been entered
        If JobNameRef IsNot Nothing Then
            ' data was already entered
            txtName.Text = JobNameRef
            ' The description is restored whenever a name exists, because both are saved together
            ' on leave.
            txtDescription.Text = JobDescriptionRef
        Else
            ' default the site name
            If Frame.WizardSession("DeployTo") = "Site" Then
                ' The default is the target's text followed by the short date and time in
                ' parentheses; the comparison with "Site" is exact, so any other DeployTo value,
                ' including "site", takes the site group branch.
                txtName.Text = String.Format("{0} ({1} {2})", Frame.WizardSession("SiteRef").ToString, Date.Now.ToShortDateString, Date.Now.ToShortTimeString)
            Else
                txtName.Text = String.Format("{0} ({1} {2})", Frame.WizardSession("SiteGroupRef").ToString, Date.Now.ToShortDateString, Date.Now.ToShortTimeString)
            End If

            ' The description starts as a copy of the name, so an untouched page passes
            ' validation.
            txtDescription.Text = txtName.Text
        End If
        NextPage = GetType(DeploymentDIFSSetScheduleDIFS)
    End Sub

    Private Sub EnterName_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageLeave
        ' On failure the session keeps its previous values, so a later visit shows the last valid
        ' entry.
        If ValidateForm() Then
            JobNameRef = txtName.Text
            JobDescriptionRef = txtDescription.Text
        End If
    End Sub

    Private Sub SetPropertiesFromResource()
        Title = "Name and describe the deployment Job"
        lblName.Text = "Job name"
        lblNameInformation.Text = "The Job name will be used to lookup the status of a job."
        lblSiteDescription.Text = "Job description"
    End Sub

    Public Overrides Function ValidateForm() As Boolean
        Dim isValid As Boolean = True
        Dim msg As New System.Text.StringBuilder
        lblErrorMessage.Text = String.Empty
        ' Trim makes whitespace-only input count as empty; both checks always run, and focus ends
        ' on the description box when both are blank.
        If txtName.Text.Trim.Length = 0 Then
            msg.AppendLine("* You must specify a name.")
            txtName.Focus()
            isValid = False
        End If
        If txtDescription.Text.Trim.Length = 0 Then
            msg.AppendLine("* You must specify a description.")
            txtDescription.Focus()
            isValid = False
        End If
        lblErrorMessage.Text = msg.ToString()
        lblErrorMessage.Visible = (lblErrorMessage.Text.Length > 0)
        Return isValid
    End Function

End Class
