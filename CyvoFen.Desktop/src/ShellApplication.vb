' Starts the desktop client: it signs the user in, sets up logging, then runs a composite-UI
' shell, with a splash screen shown until the shell window first activates. Main installs
' process-wide exception handlers, then either reuses a remembered sign-in or shows the login
' dialog, filled in from command-line arguments. The dialog repeats until the user is valid, the
' account is disabled or the dialog is dismissed. Only once a valid user exists is log4net's
' database appender pointed at that user's connection string. The shell overrides add the module
' enumerator, the message service and the UI sites, and every unhandled exception is logged and
' then shown in the error-report dialog.
Imports System.IO
Imports System.Windows.Forms
Imports System.Xml
Imports TorreTo.CompositeUI.Services
Imports TorreTo.CompositeUI.WinForms
Imports TorreTo.Data
Imports TorreTo.Data.Authentication
Imports TorreTo.Shell
Imports TorreTo.Shell.Common

Public Class ShellApplication
    Inherits FormShellApplication(Of ApplicationWorkItem, Office2007Shell)

    Private m_Splash As CyvoFenDesktopSplash = Nothing
    Public Shared ReadOnly _logger As log4net.ILog = log4net.LogManager.GetLogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    Public Shared DisableAutoLogon As Boolean = False

    <STAThread()> Public Shared Shadows Sub Main()
        Application.EnableVisualStyles()

        ' Installed before anything else so that failures during sign-in are handled too; both
        ' handlers lead to the same logging and error-report dialog.
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf HandleException
        ' Errors in the message loop's event handlers (sign-in dialog and shell) go there too.
        AddHandler Application.ThreadException, Sub(sender, e) HandleException(e.Exception)

        ' Log entries written before sign-in carry "Unknown" as the user; SetupLog4net replaces it
        ' with the signed-in name.
        log4net.GlobalContext.Properties("user") = "Unknown"
        Try
            TorreTo.Shell.Common.Settings.FileName = "Settings.xml"
            ' A True result skips the dialog entirely and goes to the Else branch, which uses the
            ' current user's connection.
            If Not RememberUserLogin.Load Then
                Using dialog As New LoginDialog
next_DialogCheck:
                    ' Runs on each pass, so after an invalid sign-in loops back, the arguments are
                    ' applied to the dialog again before it reopens.
                    If HandleCommandLine(dialog) Then GoTo next_Login
                    If dialog.ShowDialog() = DialogResult.OK Then
                        If (Security.CurrentUser.Disabled) Then
                            MessageBox.Show("Your account has been disabled." & ControlChars.NewLine & "Please contact your system administrator.", "Disabled Account", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ElseIf (Security.CurrentUser.ValidUser) Then
                            'setup log4net after security is established
                            SetupLog4net(Security.CurrentUser.Connection.ConnectionString)

                            _logger.Info("Intializing NCM")

                            Dim App As New ShellApplication
                            App.Run()
                        Else
                            MessageBox.Show("Invalid User", "Security Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            ' Only the invalid-user case loops. A disabled account, the end of a
                            ' successful run, or a dialog closed without OK all fall through to
                            ' next_Done.
                            GoTo next_DialogCheck
                        End If
                    End If
                    GoTo next_Done
next_Login:
                    If Not (Security.CurrentUser.Disabled) Then
                        If (Security.CurrentUser.ValidUser) Then
                            'setup log4net after security is established
                            SetupLog4net(Security.CurrentUser.Connection.ConnectionString)

                            _logger.Info("Intializing NCM")

                            Dim App As New ShellApplication
                            App.Run()
                        Else
                            MessageBox.Show("Invalid User", "Security Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    Else
                        MessageBox.Show("Your account has been disabled." & ControlChars.NewLine & "Please contact your system administrator.", "Disabled Account", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
next_Done:
                End Using
            Else
                'setup log4net after security is established
                SetupLog4net(Security.CurrentUser.Connection.ConnectionString)

                _logger.Info("Intializing NCM")

                Dim App As New ShellApplication
                App.Run()
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try

        ' Runs after the shell has closed or start-up failed, clearing the remembered sign-in when
        ' auto-logon was turned off during the session.
        If DisableAutoLogon = True Then RememberUserLogin.Reset()
    End Sub

    Public Shared Sub SetupLog4net(ByVal connectionString As String)
        ' Expects the default repository to be a Hierarchy with at most one AdoNetAppender, since
        ' SingleOrDefault throws if two are configured. With no such appender, database logging is
        ' left unchanged.
        Dim h As log4net.Repository.Hierarchy.Hierarchy = TryCast(log4net.LogManager.GetRepository, log4net.Repository.Hierarchy.Hierarchy)
        Dim a As Object = h.GetAppenders().OfType(Of log4net.Appender.AdoNetAppender)().SingleOrDefault
        If (a IsNot Nothing) Then
            a.ConnectionString = connectionString
            ' ActivateOptions makes the appender use the new connection string; setting the
            ' property alone does not reconfigure an appender that is already active.
            a.ActivateOptions()
        End If
        log4net.GlobalContext.Properties("user") = Security.CurrentUser.Name
    End Sub

    Protected Shared Shadows Function HandleCommandLine(ByVal LoginDiag As LoginDialog) As Boolean
        Dim Result As Boolean = False

        If Environment.GetCommandLineArgs.Length > 1 Then
            For Each param As String In Environment.GetCommandLineArgs
                ' Every argument, including the program path, is checked and must be longer than
                ' four characters. For a -u or -p prefix, matched case-insensitively, the first
                ' four characters are dropped, so "-u: guest" gives "guest".
                If param.Length > 4 Then
                    Select Case param.Substring(0, 2).ToLower
                        Case "-u"
                            LoginDiag.UserName = param.Substring(4)
                        Case "-p"
                            LoginDiag.Password = param.Substring(4)
                    End Select

                    Select Case param.ToLower
                        ' Compares the whole argument in lower case, so -SQLDEBUG also opens the
                        ' console window.
                        Case "-sqldebug"
                            Dim Console As New ConsoleOutput
                            Console.Show()
                    End Select
                End If
            Next
        End If

        Return Result
    End Function

    ''' <summary>
    ''' Runs before the shell is built, so the splash stays visible through the rest of start-up;
    ''' DoEvents lets it paint before that work continues.
    ''' </summary>
    Public Sub New()
        m_Splash = New CyvoFenDesktopSplash
        m_Splash.Show()
        m_Splash.Update()
        m_Splash.UseWaitCursor = True

        Application.DoEvents()
    End Sub

    Protected Overloads Overrides Sub AfterShellCreated()
        MyBase.AfterShellCreated()

        Common.Functions.RegisterSites(RootWorkItem, Shell)

        ' The handler unhooks itself on the first activation, so the splash is closed exactly
        ' once.
        AddHandler Shell.Activated, AddressOf ShellActivated
    End Sub

    Public Sub ShellActivated(ByVal sender As Object, ByVal e As EventArgs)
        RemoveHandler Shell.Activated, AddressOf ShellActivated
        m_Splash.UseWaitCursor = False
        m_Splash.Hide()
        m_Splash.Dispose()
        m_Splash = Nothing

        ' A relative path, so it is looked up in the current directory. The title is built
        ' from release/line and release/version as "CyvoFen Desktop (line version)".
        If File.Exists("CyvoFen.Desktop.ReleaseLine.xml") Then
            Dim x As New XmlDocument
            x.Load("CyvoFen.Desktop.ReleaseLine.xml")
            ' The sender is the shell form, so its title bar shows the release text.
            sender.Text = String.Format("CyvoFen Desktop ({0} {1})", x.SelectSingleNode("release/line").InnerText, x.SelectSingleNode("release/version").InnerText)
            x = Nothing
        End If
    End Sub

    Protected Overloads Overrides Sub AddServices()
        MyBase.AddServices()

        ' The existing module enumerator is removed first, so the one added below is the only
        ' IModuleEnumerator service.
        RootWorkItem.Services.Remove(Of IModuleEnumerator)()

        Dim moduleEnumerator As New ReflectionModuleEnumerator
        ' CreateDirectory does nothing when the folder already exists, so the enumerator always
        ' has a Modules folder to scan, even on a first run.
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\Modules\")
        moduleEnumerator.BasePath = IO.Path.GetDirectoryName(Application.ExecutablePath) & "\Modules\"
        RootWorkItem.Services.Add(Of IModuleEnumerator)(moduleEnumerator)

        RootWorkItem.Services.Add(Of IMessagingService)(New MessageBoxService())
    End Sub

    Private Shared Sub HandleException(ByVal sender As Object, ByVal e As System.UnhandledExceptionEventArgs)
        ' ExceptionObject is typed as Object, so a thrown value that is not an Exception makes
        ' this cast fail.
        HandleException(CType(e.ExceptionObject, Exception))
    End Sub

    ''' <summary>
    ''' Logs before showing the dialog, so the error is recorded even if the user closes the dialog
    ''' without reporting.
    ''' </summary>
    Private Shared Sub HandleException(ByVal ex As Exception)
        _logger.Error(ex)
        ErrorReportDialog.ShowDialog(ex)
    End Sub
End Class
