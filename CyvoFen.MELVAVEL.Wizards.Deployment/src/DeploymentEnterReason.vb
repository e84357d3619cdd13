''' <summary>
''' Asks the user for a deployment reason that must not be blank, stores it in the wizard session
''' under "DeploymentReason" when the page is left with valid input, and leads on to
''' DeploymentSelectType.
''' </summary>
Public Class DeploymentEnterReason
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region "Session Properties"

    ''' <summary>
    ''' Gets or sets the DeploymentReason.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Private Property DeploymentReason() As String
        Get
            Return Frame.GetSession(Of String)("DeploymentReason")
        End Get
        Set(ByVal value As String)
            Frame.WizardSession("DeploymentReason") = value
        End Set
    End Property

#End Region

#Region "Form Events"

    Private Sub EnterName_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        MustValidateForm = True
        NextPage = GetType(DeploymentSelectType)
    End Sub

    Private Sub EnterName_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        SetPropertiesFromResource()
        ' Hides any error left over from an earlier visit to this page.
        lblErrorMessage.Visible = False
    End Sub

    Private Sub EnterName_WizardPageLeave(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave
        ' Validation runs again here, so blank input never overwrites the session value.
        If ValidateForm() Then
            DeploymentReason = txtDeploymentReason.Text
        End If
    End Sub

#End Region

#Region "Public Methods"

    Private Sub SetPropertiesFromResource()
        Me.Title = "Enter a reason for this deployment."
    End Sub

    Public Overrides Function ValidateForm() As Boolean
        Dim isValid As Boolean = True
        Dim errorMessage As New System.Text.StringBuilder

        lblErrorMessage.Text = String.Empty

        ' Trimming rejects a reason made only of spaces; "   " trims to length 0.
        If txtDeploymentReason.Text.Trim.Length = 0 Then
            errorMessage.AppendLine("* You must enter a reason.")
            ' Puts the cursor in the box that needs fixing.
            txtDeploymentReason.Focus()
            isValid = False
        End If

        lblErrorMessage.Text = errorMessage.ToString()
        ' The label is shown only when there is a message to show.
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return isValid
    End Function
#End Region
End Class
