Imports CyvoFen.Desktop
Imports TorreTo.Shell

''' <summary>Restart from an error report shown inside a dialog's handler leaves only the new instance running.</summary>
Public Class RestartFromErrorReportTests

    <Fact>
    Public Sub RestartFromTheReportEndsThisInstance()
        ErrorReportTests.UseNoServer()
        Dim start As New ProcessStartInfo("mono", """" & GetType(RestartFromErrorReportTests).Assembly.Location & """ restart")
        start.UseShellExecute = False
        start.RedirectStandardOutput = True
        Using p As Process = Process.Start(start)
            Dim ended As Boolean = p.WaitForExit(60000)
            If Not ended Then p.Kill()
            Assert.True(ended, "the old instance still runs")
            Assert.Equal("restarted", p.StandardOutput.ReadToEnd().Trim())
        End Using
    End Sub

    ''' <summary>
    ''' Run as the program (CommandLineProbe restart): the sign-in fails, and No is clicked on the error
    ''' report with Restart ticked. The instance that Restart starts only says so.
    ''' </summary>
    Friend Shared Sub SignInFailsThenRestart()
        If Environment.GetEnvironmentVariable("ErrorReportRestarted") IsNot Nothing Then
            Console.WriteLine("restarted")
            Return
        End If
        Environment.SetEnvironmentVariable("ErrorReportRestarted", "1")
        Dim clicked As New List(Of Form)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault()
                    If f Is Nothing OrElse Not f.Visible OrElse clicked.Contains(f) Then Return
                    clicked.Add(f)
                    Dim button As Control = CType(If(TypeOf f Is ErrorReportDialog, f.CancelButton, f.AcceptButton), Control)
                    f.BeginInvoke(New MethodInvoker(Sub() UserInput.MouseClick(button, button.ClientRectangle)))
                End Sub
            timer.Start()
            ShellApplication.Main()
        End Using
    End Sub
End Class
