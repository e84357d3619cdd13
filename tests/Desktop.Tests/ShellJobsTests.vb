Imports CyvoFen.Desktop
Imports Microsoft.Reporting.WinForms
Imports TorreTo.Data.Authentication
Imports TorreTo.Shell

''' <summary>The shell's own jobs: accounts and roles, reports, error report, remembered login.</summary>
Public Class ShellJobsTests

    ''' <summary>
    ''' Takes alternating control-name and value pairs, finds each control by name anywhere in the
    ''' dialog, sets it by control type, then accepts the dialog and requires OK.
    ''' </summary>
    Private Shared Sub Fill(ByVal dialog As Form, ByVal ParamArray values() As Object)
        ' Step 2 walks the pairs; with an odd-length list the last name has no value and values(i
        ' + 1) is out of range.
        For i As Integer = 0 To values.Length - 1 Step 2
            Dim c As Control = dialog.Controls.Find(CStr(values(i)), True)(0)
            If TypeOf c Is CheckedListBox Then
                Dim list As CheckedListBox = CType(c, CheckedListBox)
                ' The item whose text equals the value is ticked; one list name may appear in
                ' several pairs to tick several items, as the role call does, and an unmatched
                ' text gives FindIndex -1, which SetItemChecked rejects.
                list.SetItemChecked(list.Items.Cast(Of Object).ToList().FindIndex(Function(x) x.ToString() = CStr(values(i + 1))), True)
            ElseIf TypeOf c Is CheckBox Then
                CType(c, CheckBox).Checked = CBool(values(i + 1))
            Else
                c.Text = CStr(values(i + 1))
            End If
        Next
        ' The dialog is shown without a modal loop and the accept button clicked directly, so its
        ' own handler has to set DialogResult to OK.
        dialog.Show()
        dialog.AcceptButton.PerformClick()
        Assert.Equal(DialogResult.OK, dialog.DialogResult)
    End Sub

    <Fact>
    Public Sub RoleAndUserKeepTheirRightsAndAdminMenuFollowsThem()
        StartTests.UseNewDatabase("DesktopAccounts")
        ' An 8-character random suffix keeps the role and user names apart from any already stored
        ' in the database.
        Dim suffix As String = Guid.NewGuid().ToString("N").Substring(0, 8)
        Assert.True(StartTests.SignIn("admin", "admin"))
        Dim admin As New StartTests.TestShell(Of ApplicationWorkItem)("")
        admin.Run()

        Using role As New SecurityRoleDialog()
            ' "Add Users" and "Edit Roles" are list texts; the asserts after sign-in expect them
            ' to grant Admin.AddUser and Admin.EditRole.
            Fill(role, "txtName", "Clerks" & suffix, "lstRights", "Add Users", "lstRights", "Edit Roles")
        End Using
        Using user As New UserAccountDialog()
            ' The role is picked by its suffixed name, so the role dialog must be saved first for
            ' the name to appear in lstRoles.
            Fill(user, "txtName", "clerk" & suffix, "txtPassword", "pw", "txtConfirm", "pw", "lstRoles", "Clerks" & suffix)
        End Using

        ' Signing in as the clerk replaces Security.CurrentUser, so the rights checked next are
        ' the clerk's.
        Assert.True(StartTests.SignIn("clerk" & suffix, "pw"))
        Assert.True(Security.CurrentUser.HasRight("Admin.AddUser"))
        Assert.True(Security.CurrentUser.HasRight("Admin.EditRole"))
        ' A right that was not ticked stays absent, and two admin rights do not make the clerk a
        ' global admin.
        Assert.False(Security.CurrentUser.HasRight("Admin.ViewUsers"))
        Assert.False(Security.CurrentUser.IsGlobalAdmin)

        Dim clerk As New StartTests.TestShell(Of ApplicationWorkItem)("")
        clerk.Run()
        ' A new shell run under the clerk shows no Admin menu and registers no Admin.Users
        ' command, although the clerk holds two admin rights.
        Assert.DoesNotContain("&Admin", StartTests.MenuTexts(TorreTo.Shell.Common.Functions.ParentForm.MainMenuStrip.Items))
        Assert.False(clerk.Root.Commands.Contains("Admin.Users"))
    End Sub

    <Fact>
    Public Sub ConceptItemReportReturnsTheConceptsItems()
        StartTests.UseNewDatabase("DesktopReports")
        Assert.True(StartTests.SignIn("admin", "admin"))
        ' A random concept name lets the report filter match only the rows this test inserts.
        Dim concept As New SqlClient.SqlParameter("@Name", "Burgers " & Guid.NewGuid().ToString("N"))
        ' One transaction inserts a second concept with its own item, which the filter must leave
        ' out; the two wanted items get override numbers 2 and 1.
        Security.Connection.ExecuteTransaction(New String() {
            "INSERT INTO [MELVAVEL.Concepts] (ConceptId, ConceptName) VALUES (@C, @Name)",
            "INSERT INTO [MELVAVEL.Concepts] (ConceptId, ConceptName) VALUES (@D, 'Pizza')",
            "INSERT INTO [MELVAVEL.Items] (ItemId, ConceptId, ItemOverrideNumber, ItemName) VALUES (@I1, @C, 2, 'Fries')",
            "INSERT INTO [MELVAVEL.Items] (ItemId, ConceptId, ItemOverrideNumber, ItemName) VALUES (@I2, @C, 1, 'Burger')",
            "INSERT INTO [MELVAVEL.Items] (ItemId, ConceptId, ItemOverrideNumber, ItemName) VALUES (@I3, @D, 3, 'Margherita')"},
            concept, New SqlClient.SqlParameter("@C", Guid.NewGuid()), New SqlClient.SqlParameter("@D", Guid.NewGuid()),
            New SqlClient.SqlParameter("@I1", Guid.NewGuid()), New SqlClient.SqlParameter("@I2", Guid.NewGuid()), New SqlClient.SqlParameter("@I3", Guid.NewGuid()))
        Dim app As New StartTests.TestShell(Of ApplicationWorkItem)("")
        app.Run()

        ' The report is run with a filter given as a "ConceptName=<value>" string.
        app.Root.Commands("Reports.Run").Execute("Concept Item Report", "ConceptName=" & CStr(concept.Value))

        Dim reports As ToolStripMenuItem = CType(TorreTo.Shell.Common.Functions.ParentForm.MainMenuStrip.Items(4), ToolStripMenuItem)
        Dim report As LocalReport = CType(CType(reports.DropDownItems("Concept"), ToolStripMenuItem).DropDownItems("Concept Item Report").Tag, LocalReport)
        Dim items As DataTable = CType(report.DataSources(0).Value, DataTable)
        ' Burger then Fries excludes Margherita and is the reverse of insertion order; it agrees
        ' both with name order and with override number order (1 then 2).
        Assert.Equal({"Burger", "Fries"}, items.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("ItemName"))).ToArray())
    End Sub

    <Fact>
    Public Sub ErrorReportIsWrittenAndReceived()
        Dim received As String = Path.Combine(Path.GetTempPath(), "DesktopErrorReports")
        ' The received folder is emptied first, so Report0 files found there can only come from
        ' this run.
        If Directory.Exists(received) Then Directory.Delete(received, True)
        ' The service gets a port and the folder it writes received reports to, and is started
        ' before the child process reports.
        Dim service As New ErrorReporting.ErrorReportingService(18731, received)
        service.Start()
        ' Other processes start and end while the report lists the running ones.
        Dim others As Process = Process.Start("bash", "-c ""while :; do sleep 0.2 & sleep 0.01; done""")
        Try
            Dim folder As String = Path.GetDirectoryName(GetType(ShellJobsTests).Assembly.Location)
            ' The ? wildcard matches one character, so earlier ErrorReport0.jpg, ErrorReport0.xml
            ' and the like beside the assembly are deleted before the child writes new ones.
            Array.ForEach(Directory.GetFiles(folder, "ErrorReport?.*"), AddressOf File.Delete)
            ' The child runs this test assembly under mono with "errorreport", so
            ' CommandLineProbe.Main reports an InvalidOperationException and prints what
            ' ReportException returns.
            Dim start As New ProcessStartInfo("mono", """" & GetType(ShellJobsTests).Assembly.Location & """ errorreport")
            start.UseShellExecute = False
            start.RedirectStandardOutput = True
            Using p As Process = Process.Start(start)
                ' Output is read to the end before WaitForExit, so the child cannot stall on a
                ' full output pipe.
                Assert.Equal("True", p.StandardOutput.ReadToEnd().Trim())
                p.WaitForExit()
            End Using
            Assert.True(File.Exists(Path.Combine(folder, "ErrorReport0.jpg")))
            Assert.Contains("Error report test", File.ReadAllText(Path.Combine(folder, "ErrorReport0.xml")))
            ' The same report text must arrive at the service as Report0.xml, with a non-empty
            ' picture beside it.
            Assert.Contains("Error report test", File.ReadAllText(Path.Combine(received, "Report0.xml")))
            Assert.True(New FileInfo(Path.Combine(received, "Report0.jpg")).Length > 0)
        Finally
            ' Runs even when an assert fails, so the background shell loop and the service never
            ' outlive the test.
            others.Kill()
            service.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub ResetForgetsTheRememberedLogin()
        StartTests.UseNewDatabase("DesktopRemember")
        Using dialog As New LoginDialog With {.UserName = "admin", .Password = "admin"}
            ' Remember is ticked before accepting, so the successful sign-in stores the login.
            CType(dialog.Controls.Find("ckRemember", True)(0), CheckBox).Checked = True
            dialog.Show()
            dialog.AcceptButton.PerformClick()
        End Using
        ' Clearing the current user makes the next asserts depend on what Load restores.
        Security.CurrentUser = Nothing
        Assert.True(RememberUserLogin.Load())
        Assert.Equal("admin", Security.CurrentUser.Name)

        RememberUserLogin.Reset()
        ' After Reset nothing is stored, so Load returns False.
        Assert.False(RememberUserLogin.Load())
    End Sub

    <Fact>
    Public Sub UpdateDialogMoreShowsTheNotesAndLessHidesThem()
        Using dialog As New CyvoFen.Desktop.Deployment.ApplicationUpdateDialog()
            ' about:blank gives the notes pane a page without any network access.
            dialog.UpdateNotes(New Uri("about:blank"))
            dialog.Show()
            ' The size before More is the reference for both later checks.
            Dim small As Drawing.Size = dialog.Size
            Dim more As Button = CType(dialog.Controls("More_Button"), Button)
            more.PerformClick()
            Assert.True(dialog.Controls("wbUpdateNotes").Visible)
            Assert.True(dialog.Height > small.Height, dialog.Size.ToString())
            more.PerformClick()
            ' The second click must restore exactly the first size, not just shrink the dialog.
            Assert.Equal(small, dialog.Size)
        End Using
    End Sub

End Class
