Imports CyvoFen.Desktop
Imports TorreTo.CompositeUI
Imports TorreTo.CompositeUI.WinForms
Imports TorreTo.Data.Authentication
Imports TorreTo.Shell

''' <summary>The program's start: sign-in, the shell's run, modules from a folder, command line.</summary>
Public Class StartTests

    ''' <summary>FormShellApplication as the program runs it, with the modules folder given and no message loop.</summary>
    Friend Class TestShell(Of TWorkItem As {WorkItem, New})
        Inherits FormShellApplication(Of TWorkItem, Office2007Shell)

        ''' <summary>
        ''' The folder the module enumerator scans; fixed by the constructor.
        ''' </summary>
        Private ReadOnly m_Modules As String
        ''' <summary>
        ''' Set only in Start, so it is filled once Run has reached Start.
        ''' </summary>
        Public Root As TWorkItem

        Public Sub New(ByVal modulesFolder As String)
            m_Modules = modulesFolder
        End Sub

        Protected Overrides Sub AddServices()
            ' The registered enumerator is removed before a new one is added, so the only one left
            ' scans m_Modules.
            RootWorkItem.Services.Remove(Of Services.IModuleEnumerator)()
            RootWorkItem.Services.Add(Of Services.IModuleEnumerator)(New Services.ReflectionModuleEnumerator With {.BasePath = m_Modules})
        End Sub

        Protected Overrides Sub AfterShellCreated()
            ' Sites are registered once the shell exists, since RegisterSites takes both the root
            ' work item and the shell.
            TorreTo.Shell.Common.Functions.RegisterSites(RootWorkItem, Shell)
        End Sub

        Protected Overrides Sub Start()
            ' Start only keeps the root work item and starts no message loop, so Run returns and
            ' the test goes on.
            Root = RootWorkItem
        End Sub
    End Class

    ''' <summary>
    ''' The dialog must close with OK even for a wrong password, as the first SignIn call in the
    ''' first test requires, so success is read from Security.CurrentUser.ValidUser instead.
    ''' </summary>
    Friend Shared Function SignIn(ByVal userName As String, ByVal password As String) As Boolean
        Using dialog As New LoginDialog
            dialog.UserName = userName
            dialog.Password = password
            dialog.Show()
            dialog.AcceptButton.PerformClick()
            Assert.Equal(DialogResult.OK, dialog.DialogResult)
        End Using
        Return Security.CurrentUser.ValidUser
    End Function

    ''' <summary>Creates a database and points the settings file at it.</summary>
    Friend Shared Sub UseNewDatabase(ByVal name As String)
        ' TestDatabase.Create returns a connection string; the builder splits it into the four
        ' values the settings table holds.
        Dim cs As New SqlClient.SqlConnectionStringBuilder(TestDatabase.Create(name))
        Dim db As New DataTable("Connection")
        For Each column As String In New String() {"Server", "Database", "UserID", "Password"}
            db.Columns.Add(column)
        Next
        db.Rows.Add(cs.DataSource, cs.InitialCatalog, cs.UserID, cs.Password)
        TorreTo.Shell.Common.Settings.Save("Connection", db)
    End Sub

    Friend Shared Function MenuTexts(ByVal items As ToolStripItemCollection) As String()
        ' Returns the texts in menu order, mnemonic ampersands included.
        Return items.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToArray()
    End Function

    <Fact>
    Public Sub SignInThenShellWorkItemRegistersCommands()
        UseNewDatabase("DesktopStart")

        Assert.False(SignIn("admin", "wrong"))
        Assert.True(SignIn("admin", "admin"))

        ' This test never creates that folder, so only the shell's own commands and menus are
        ' checked.
        Dim app As New TestShell(Of ApplicationWorkItem)(Path.GetTempPath() & "no-modules")
        app.Run()
        For Each name As String In New String() {"Admin.Relogin", "Admin.Users", "Admin.Users.New", "Admin.Roles", "Admin.Roles.New", "Reports.Run"}
            Assert.True(app.Root.Commands.Contains(name), name)
        Next
        ' ShellJobsTests reads Items(4) as the Reports menu by this order.
        Assert.Equal({"&File", "&Tools", "&Go", "&Admin", "&Reports", "&Help"}, MenuTexts(TorreTo.Shell.Common.Functions.ParentForm.MainMenuStrip.Items))
    End Sub

    <Fact>
    Public Sub ModulesInFolderAreLoaded()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "DesktopTestsModules")
        Directory.CreateDirectory(folder)
        ' This assembly is copied under a new name so the enumerator finds TestModule in it.
        File.Copy(GetType(StartTests).Assembly.Location, Path.Combine(folder, "TestModule.dll"), True)
        ' The slot is cleared so the record read below can only come from this run.
        AppDomain.CurrentDomain.SetData("TestModule", Nothing)

        Dim app As New TestShell(Of WorkItem)(folder)
        app.Run()

        Dim calls As List(Of Object) = CType(AppDomain.CurrentDomain.GetData("TestModule"), List(Of Object))
        ' The injected root comes first, then AddServices, then Load; the injected object must be
        ' the same root that Start stored.
        Assert.Equal(New Object() {app.Root, "AddServices", "Load"}, calls.ToArray())
    End Sub

    <Fact>
    Public Sub CommandLineFillsLoginDialog()
        ' Given "-u::joe -p::pa:ss -x" the expected "joe|pa:ss" shows each value is what follows
        ' the first "::", so a colon inside the password survives, and "-x" changes neither value.
        Dim start As New ProcessStartInfo("mono", """" & GetType(StartTests).Assembly.Location & """ -u::joe -p::pa:ss -x")
        start.UseShellExecute = False
        start.RedirectStandardOutput = True
        Using p As Process = Process.Start(start)
            Assert.Equal("joe|pa:ss", p.StandardOutput.ReadToEnd().Trim())
            p.WaitForExit()
        End Using
    End Sub
End Class

''' <summary>A module, loaded by the test above from a copy of this assembly.</summary>
Public Class TestModule
    Inherits ModuleInit

    ''' <summary>
    ''' The module is loaded from a copied assembly the test cannot reach, so its calls are passed
    ''' through AppDomain data as a List(Of Object), a framework type the test can cast.
    ''' </summary>
    Private m_Calls As New List(Of Object)

    <ServiceDependency()>
    Public WriteOnly Property RootWorkItem() As WorkItem
        Set(ByVal value As WorkItem)
            m_Calls.Add(value)
            ' Published at injection, the first call; AddServices and Load add to this same list
            ' afterwards.
            AppDomain.CurrentDomain.SetData("TestModule", m_Calls)
        End Set
    End Property

    Public Overrides Sub AddServices()
        m_Calls.Add("AddServices")
    End Sub

    Public Overrides Sub Load()
        m_Calls.Add("Load")
    End Sub
End Class

''' <summary>
''' Run as a program: fills a login dialog from its own command line the way the desktop does
''' and prints the values, or (argument "errorreport") reports an error as the desktop does, or (argument
''' "restart") restarts from an error report.
''' </summary>
Public Class CommandLineProbe
    Inherits ShellApplication

    ''' <summary>
    ''' The first argument picks the mode; no argument or any other value leads to the login dialog
    ''' path.
    ''' </summary>
    Public Shared Shadows Sub Main(ByVal args As String())
        If args.Length > 0 AndAlso args(0) = "errorreport" Then
            ' Prints ReportException's result, which ShellJobsTests expects to be "True".
            Console.WriteLine(ErrorReport.ReportException(New InvalidOperationException("Error report test")))
            Return
        End If
        If args.Length > 0 AndAlso args(0) = "restart" Then
            RestartFromErrorReportTests.SignInFailsThenRestart()
            Return
        End If
        Using dialog As New LoginDialog
            ' The printed "name|password" pair is what CommandLineFillsLoginDialog compares.
            HandleCommandLine(dialog)
            Console.WriteLine(dialog.UserName & "|" & dialog.Password)
        End Using
    End Sub
End Class
