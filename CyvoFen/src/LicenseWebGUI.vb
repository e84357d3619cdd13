' Shows and changes the license state of one application as an ASP.NET user control. The
' ApplicationID, EvalPeriod and PathForLicense properties are copied into a private Licensing
' object in Page_Load, which then calls Initialize, so they must be set before Load. Each button
' click runs one Licensing operation and then redraws the status label, site code label, status
' image and evaluation button through UpdateGUI. A LicensingException from any of these operations
' is caught and its text shown through the UpdateGUI(String) overload, so it does not escape the
' page.
Option Strict Off
Option Explicit On 

Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports Microsoft.Win32
Imports System.Windows.Forms
Imports System.Web.UI
Imports System.Web.UI.WebControls

<ToolboxItem(True), DefaultProperty("Name"), ToolboxBitmap("C:\CyvoFen\CyvoFen.Licensing\LicenseGUI.bmp"), Serializable()> Public Class LicenseWebGUI

    Inherits System.Web.UI.UserControl

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    Protected WithEvents txtAuthCode As System.Web.UI.WebControls.TextBox
    Protected WithEvents btRefreshStatus As System.Web.UI.WebControls.Button
    Protected WithEvents btRequestEval As System.Web.UI.WebControls.Button
    Protected WithEvents btAuthorizeKey As System.Web.UI.WebControls.Button
    Protected WithEvents imgStatus As System.Web.UI.WebControls.Image
    Protected lblStatus As System.Web.UI.WebControls.Label
    Protected lblSiteCode As System.Web.UI.WebControls.Label

    'NOTE: The following placeholder declaration is required by the Web Form Designer.
    'Do not delete or move it.
    Private designerPlaceholderDeclaration As System.Object

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region
    ''' <summary>
    ''' The control is built again for each request, so a new Licensing object is made and
    ''' initialized on every Load, postbacks included.
    ''' </summary>
    Private nsLicense As New Licensing()
    ''' <summary>
    ''' Passed to GrantEval when the evaluation button is clicked; 30 matches the DefaultValue
    ''' attribute above.
    ''' </summary>
    Private m_evalPeriod As Integer = 30
    Private m_thisAppID As Integer = 0
    ''' <summary>
    ''' Stays Nothing unless PathForLicense is set, and then Licensing keeps its own path.
    ''' </summary>
    Private LicensePath As String

    <Description("Application ID To Authorize"), DefaultValue(GetType(Integer), "0")> _
    Public Property ApplicationID() As Integer
        Get
            Return (m_thisAppID)
        End Get
        Set(ByVal Value As Integer)
            m_thisAppID = Value
        End Set
    End Property

    <Description("Number of days to Evaluate"), DefaultValue(GetType(Integer), "30")> _
    Public Property EvalPeriod() As Integer
        Get
            Return (m_evalPeriod)
        End Get
        Set(ByVal Value As Integer)
            m_evalPeriod = Value
        End Set
    End Property

    <Description("Licensing Path ONLY if different from Root"), DefaultValue(GetType(String), "")> _
    Public Property PathForLicense() As String
        Get
            Return (LicensePath)
        End Get
        Set(ByVal Value As String)
            LicensePath = Value
        End Set
    End Property

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' In VB a Nothing string compares equal to "", so an unset path skips this assignment.
        If LicensePath <> "" Then nsLicense.LicensePath = LicensePath
        nsLicense.ApplicationID = m_thisAppID
        Try
            ' When initialization fails, its message is shown first, but UpdateGUI() below still
            ' runs and can replace lblStatus with its own text.
            nsLicense.Initialize()
        Catch ex As LicensingException
            UpdateGUI(ex.Message.ToString)
        End Try

        UpdateGUI()
    End Sub

    Private Sub btRefreshStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRefreshStatus.Click
        UpdateGUI()
    End Sub


    Private Sub btRequestEval_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRequestEval.Click
        Try
            ' GrantEval throws on failure, so the refresh and the message box run only after the
            ' evaluation period was accepted.
            nsLicense.GrantEval(m_evalPeriod)
            UpdateGUI()
            MsgBox("You may need to restart the application for the evaluation to properly start.", MsgBoxStyle.Information, "Evaluation Start")
        Catch ex As LicensingException
            UpdateGUI(ex.Message.ToString)
        End Try
    End Sub

    Private Sub btAuthorizeKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAuthorizeKey.Click
        Try
            ' The key text goes through unchanged; an empty or rejected key comes back as a
            ' LicensingException whose message fills lblStatus.
            nsLicense.SaveSiteKey(txtAuthCode.Text)
            UpdateGUI()
            MsgBox("You may need to restart the application for the authorization to properly intialize.", MsgBoxStyle.Information, "Authorization Entry")
        Catch ex As LicensingException
            UpdateGUI(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Works in two phases. In the first, IsEval True shows the days left (12 days gives "You have
    ''' 12 Days Remaining…") and disables the evaluation button, while IsEval False shows the
    ''' authorized text with the smile image and returns at once. An exception in this phase is
    ''' swallowed so the second phase can still set the image and button.
    ''' </summary>
    Private Sub UpdateGUI()
        Try
            ' Get the current License State
            If nsLicense.IsEval Then
                ' If it is in Evaluation State, Disable the Evaluation Button (We can only eval once)
                btRequestEval.Enabled = False
                lblStatus.Text = "You have " & nsLicense.DaysTillExpire.ToString() & " Days Remaining To Evaluate This Product."
            Else
                lblStatus.Text = "Security Layer 1 Authorized!"
                imgStatus.ImageUrl = "./images/smile.jpg"
                Return
            End If
        Catch ex As LicensingException
        End Try
        ' Reached only when IsEval was True or threw; with 12 days left the smile image is set,
        ' and if the authorization check fails the catch shows a frown and the error text.
        Try
            ' Set the Site Code and Enable / Disable based on the pass / fail of the License
            lblSiteCode.Text = nsLicense.SiteCode
            If nsLicense.DaysTillExpire > 0 Then
                imgStatus.ImageUrl = "./images/smile.jpg"
                btRequestEval.Enabled = False
                Return
            Else
                imgStatus.ImageUrl = "./images/frown.jpg"
                btRequestEval.Enabled = True
            End If
        Catch ex As LicensingException
            imgStatus.ImageUrl = "./images/frown.jpg"
            ' Label text is not HTML-encoded, so this line break puts each "SL1:" part of the
            ' message on its own line.
            lblStatus.Text = ex.Message.ToString.Replace("SL1:", "<br />SL1:")
        End Try

    End Sub

    ''' <summary>
    ''' Public, so the hosting page can show its own message in the same format; a Nothing message
    ''' would throw on Replace.
    ''' </summary>
    Public Sub UpdateGUI(ByVal ErrorMessage As String)
        lblStatus.Text = ErrorMessage.Replace("SL1:", "<br />SL1:")
    End Sub

End Class
