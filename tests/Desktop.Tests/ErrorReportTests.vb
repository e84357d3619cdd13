Imports CyvoFen.Desktop
Imports Microsoft.Reporting.WinForms
Imports TorreTo.Shell

''' <summary>An error in the sign-in dialog's handler reaches the error report; Cancel on a report prompt runs nothing.</summary>
Public Class ErrorReportTests

    ''' <summary>Points the settings file at a server that is not there and forgets the remembered login, so signing in fails.</summary>
    Friend Shared Sub UseNoServer()
        ' Builds the same four-column Connection table that StartTests.UseNewDatabase saves, but
        ' with a server entry that does not answer, so the connection made at sign-in fails.
        Dim db As New DataTable("Connection")
        For Each column As String In New String() {"Server", "Database", "UserID", "Password"}
            db.Columns.Add(column)
        Next
        db.Rows.Add("127.0.0.1,1", "NCM", "sa", "sa")
        TorreTo.Shell.Common.Settings.Save("Connection", db)
        RememberUserLogin.Reset()
    End Sub

    <Fact>
    Public Sub ErrorInTheLoginDialogOpensTheErrorReport()
        UseNoServer()
        Dim report As String = Nothing, sent As Boolean
        ' The timer ticks on the UI thread while Main runs its message loop, and each tick acts on
        ' the last form in Application.OpenForms.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault()
                    If TypeOf f Is ErrorReportDialog Then
                        report = f.Controls.Find("txtErrorDetails", True)(0).Text
                        f.Close()
                    ElseIf TypeOf f Is LoginDialog AndAlso Not sent Then
                        sent = True
                        f.BeginInvoke(New MethodInvoker(AddressOf f.AcceptButton.PerformClick))
                    ElseIf TypeOf f Is LoginDialog Then
                        f.Close()
                    End If
                End Sub
            timer.Start()
            ShellApplication.Main()
        End Using
        ' The report text is read from txtErrorDetails before the report closes, so the
        ' SqlException from the failed connection must appear in those details.
        Assert.Contains("SqlException", report)
    End Sub

    <Fact>
    Public Sub CancelOnTheReportPromptRunsNothing()
        StartTests.UseNewDatabase("DesktopReportCancel")
        Assert.True(StartTests.SignIn("admin", "admin"))
        Dim app As New StartTests.TestShell(Of ApplicationWorkItem)("")
        app.Run()
        Using timer As New Timer With {.Interval = 100}
            ' Each tick closes the topmost modal form, so the report's parameter prompt is
            ' dismissed without answers.
            AddHandler timer.Tick, Sub() Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal)?.Close()
            timer.Start()
            app.Root.Commands("Reports.Run").Execute("Concept Item Report")
        End Using
        ' Item 4 of the main menu is &Reports, following the menu order asserted in StartTests
        ' (&File, &Tools, &Go, &Admin, &Reports, &Help).
        Dim reports As ToolStripMenuItem = CType(TorreTo.Shell.Common.Functions.ParentForm.MainMenuStrip.Items(4), ToolStripMenuItem)
        ' The report entry keeps its LocalReport in Tag; an empty DataSources list shows no data
        ' was loaded for the cancelled run.
        Dim report As LocalReport = CType(CType(reports.DropDownItems("Concept"), ToolStripMenuItem).DropDownItems("Concept Item Report").Tag, LocalReport)
        Assert.Empty(report.DataSources)
    End Sub
End Class
