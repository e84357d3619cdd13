''' <summary>
''' A user control that shows the license state of one application and lets the user start an
''' evaluation or enter a site key. On Load, outside design mode, it copies the path and application
''' ID into its Licensing instance, initializes that instance, then refreshes the display. The
''' evaluation and activation buttons call the same instance and then refresh. The parameterless
''' UpdateGUI reads site code, evaluation state and days left to set the status text, the image and
''' whether evaluation can be requested, while the string overload only rewrites the status label.
''' </summary>
<System.Serializable(), System.ComponentModel.ToolboxItem(True), System.Drawing.ToolboxBitmap("C:\CyvoFen\CyvoFen.Licensing\LicenseGUI.bmp"), System.ComponentModel.DefaultProperty("Name")> Public Class LicenseGUI
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Image index 2 stays visible until the first refresh on Load replaces it. Any failure while
    ''' building the control is shown in a message box instead of being thrown to the host.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Try
            'This call is required by the Windows Form Designer.
            Me.InitializeComponent()
            'Add any initialization after the InitializeComponent() call
            Me.PictureBox1.Image = Me.imlStatus.Images.Item(2)
        Catch excep As Exception
            MsgBox(excep.Message.ToString)
        End Try
    End Sub
#End Region

    '****************************************************************************************
    '*  Global CyvoFen License Control.                                                   *
    '****************************************************************************************
    Private nsLicense As New Licensing

#Region " Properties & Public Functions"
    ''' <summary>
    ''' Copied into the Licensing instance only during Load, so setting it after the control has
    ''' loaded has no effect on licensing.
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(Integer), "0"), System.ComponentModel.Description("Application ID To Authorize")> Public Property ApplicationID() As Integer
        Get
            Return m_thisAppID
        End Get
        Set(ByVal Value As Integer)
            m_thisAppID = Value
        End Set
    End Property

    ''' <summary>
    ''' Passed to GrantEval when the evaluation button is clicked; the welcome text is fixed and
    ''' does not read this value.
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(Integer), "30"), System.ComponentModel.Description("Number of days to Evaluate")> Public Property EvalPeriod() As Integer
        Get
            Return m_evalPeriod
        End Get
        Set(ByVal Value As Integer)
            m_evalPeriod = Value
        End Set
    End Property

    Private m_evalPeriod As Integer = 30
    Private m_thisAppID As Integer = 0


    ''' <summary>
    ''' Read only during Load, where an empty or unset value leaves the Licensing instance's own
    ''' path unchanged.
    ''' </summary>
    <System.ComponentModel.Description("Licensing Path ONLY if different from Root"), System.ComponentModel.DefaultValue(GetType(String), "")> Public Property PathForLicense() As String
        Get
            Return LicensePath
        End Get
        Set(ByVal Value As String)
            LicensePath = Value
        End Set
    End Property

    Private LicensePath As String


#End Region

    Private Sub LicenseGUI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblLicenseBlurb.Text = "Welcome to CyvoFen, you are now on the CyvoFen Site License Manager" & vbCrLf & _
                               "screen. This screen is used to manage your CyvoFen product licenses." & vbCrLf & vbCrLf & _
                               "If you just installed a CyvoFen product you will need to do one of the following:" & vbCrLf & _
                               "&A. Click the ""Request Eval"" button below to enable a 30 day evaluation license." & vbCrLf & _
                               "&B. Contact a customer service rep. at 1-800-555-0100 [8:00am-5:00pm PST]"

        ' Keeps the licensing calls from running while the control is hosted in the forms
        ' designer.
        If Not Me.DesignMode Then
            Me.Cursor = Cursors.WaitCursor
            If Me.LicensePath <> "" Then nsLicense.LicensePath = Me.LicensePath
            nsLicense.ApplicationID = Me.m_thisAppID
            ' Only LicensingException is caught, and UpdateGUI still runs after it, so the status
            ' label shows whatever the instance reports once initialization has been attempted.
            Try
                nsLicense.Initialize()
            Catch licExcep As LicensingException
                Me.UpdateGUI(licExcep.Message.ToString)
            End Try
            UpdateGUI()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub LicenseGUI_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Holds the control at 416 by 280. Setting a size raises Resize again, but on that pass
        ' the values already match, so the handler does not loop.
        If Me.Width <> 416 Then Me.Width = 416
        If Me.Height <> 280 Then Me.Height = 280
    End Sub

    '*****************************************************************************************
    '* Updates the GUI to reflect current status.
    '*****************************************************************************************

    Private Sub btStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btStatus.Click
        Me.Cursor = Cursors.WaitCursor
        UpdateGUI()
        Me.Cursor = Cursors.Default
    End Sub

    '*****************************************************************************************
    '* Requests an evaluation period.
    '*****************************************************************************************

    Private Sub btEval_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEval.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            ' If GrantEval throws, the refresh and the restart notice are skipped and only the
            ' exception message is shown.
            nsLicense.GrantEval(m_evalPeriod)
            UpdateGUI()
            MsgBox("You may need to restart the application for the evaluation to properly start.", MsgBoxStyle.Information, "Evaluation Start")
        Catch licExecp As LicensingException
            Me.UpdateGUI(licExecp.Message.ToString)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    '*****************************************************************************************
    '* Saves the license information as well as refreshes the GUI elements.
    '*****************************************************************************************

    Private Sub btActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btActivate.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The key text is passed exactly as typed, with no trimming or checking here.
            nsLicense.SaveSiteKey(Me.txtSiteKey.Text)
            UpdateGUI()
            MsgBox("You may need to restart the application for the authorization to properly intialize.", MsgBoxStyle.Information, "Authorization Entry")
        Catch licExecp As LicensingException
            Me.UpdateGUI(licExecp.Message.ToString)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    '*****************************************************************************************
    '* Updates the GUI's current status and informs the user on the current license status.
    '*****************************************************************************************

    Private Overloads Sub UpdateGUI()
        'Verify & Set Site Code
        Try
            ' Any failure here is ignored, so the label keeps its earlier text.
            Me.lblSiteCode.Text = nsLicense.SiteCode
        Catch Excep As Exception
        End Try

        'Perform the two checks in series, Eval then License per the Licensing Class
        Try
            ' With an evaluation and 12 days left, the label reads "You have 12 Days Remaining…"
            ' and evaluation is disabled. The block below then sets the image. When IsEval is
            ' False, the method sets the authorized text and image 0, then exits early, so the
            ' block below is skipped.
            If nsLicense.IsEval Then
                Me.btEval.Enabled = False
                Me.lblStatus.Text = "You have " + nsLicense.DaysTillExpire.ToString() + " Days Remaining To Evaluate This Product."
            Else
                Me.lblStatus.Text = "Security Layer 1 Authorized!"
                Me.PictureBox1.Image = imlStatus.Images.Item(0)
                Exit Sub
            End If
        Catch licExcep As LicensingException
        End Try
        Try
            ' Zero or negative days shows image 1 and enables the button so a new evaluation can
            ' be requested. Any positive count shows image 0.
            If nsLicense.DaysTillExpire > 0 Then
                Me.PictureBox1.Image = imlStatus.Images.Item(0)
                Me.btEval.Enabled = False
            Else
                Me.PictureBox1.Image = imlStatus.Images.Item(1)
                Me.btEval.Enabled = True
            End If
        Catch licExcep As LicensingException
            ' An exception here replaces the status text from the first block with the exception
            ' message.
            Me.PictureBox1.Image = imlStatus.Images.Item(1)
            Me.lblStatus.Text = licExcep.Message.ToString.Replace("SL1:", ControlChars.NewLine & "SL1:")
        End Try

    End Sub

    '*****************************************************************************************
    '*  Updates the GUI based on the "ErrorMessage" passed.
    '*****************************************************************************************

    Public Overloads Sub UpdateGUI(ByVal ErrorMessage As String)
        ' Public, so the host can post its own message. It changes only the label and leaves the
        ' image and button state as they are. Each "SL1:" is moved onto a new line, so "Fail SL1:
        ' bad" becomes "Fail " followed by a line starting "SL1: bad".
        Me.lblStatus.Text = ErrorMessage.Replace("SL1:", ControlChars.NewLine & "SL1:")
    End Sub

End Class
