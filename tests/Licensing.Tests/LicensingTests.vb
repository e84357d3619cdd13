Imports CyvoFen

''' <summary>
''' The licence wrapper's failing paths against the CrypKey stand-in, which always refuses.
''' </summary>
Public Class LicensingTests

    ''' <summary>A licence folder; with sl1.dll in it the library initializes.</summary>
    Private Shared Function LicenseFolder(withLibrary As Boolean) As String
        ' A Guid in the name gives every call its own folder, so tests never see each other's
        ' files.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "LicensingTests" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        ' Only the file's presence is arranged; it is written empty.
        If withLibrary Then File.WriteAllText(Path.Combine(dir, "sl1.dll"), "")
        Return dir
    End Function

    <Fact>
    Public Sub InitRefusedWithoutLibraryThrowsWithTheLibraryCode()
        Dim dir As String = LicenseFolder(False)
        ' The path is given with a trailing backslash, which the message checks below must not
        ' double.
        Dim calls As New SL1Calls With {.LicensePath = dir & "\"}
        Dim msg As String = "", level As Short, code As Integer
        Assert.False(calls.InitCrypkey(msg, level, code))
        ' InitCrypkey reports failure through its ByRef arguments: code -1 and level 2 when the
        ' library file is missing.
        Assert.Equal(-1, code)
        Assert.Equal(2S, level)
        ' One trailing backslash is dropped, so the library path has a single separator.
        Assert.StartsWith(dir & "\sl1.dll, File Not Found", msg)

        Dim lic As New CyvoFen.Licensing With {.LicensePath = dir & "\"}
        ' The LicensePath getter returns the folder without the trailing backslash.
        Assert.Equal(dir, lic.LicensePath)
        ' Initialize turns the same refusal into a LicensingException carrying the same message.
        Dim ex = Assert.Throws(Of LicensingException)(Sub() lic.Initialize())
        Assert.StartsWith(dir & "\sl1.dll, File Not Found", ex.Message)
    End Sub

    <Fact>
    Public Sub AuthorizationEvaluationAndKeyAreRefused()
        Dim calls As New SL1Calls With {.LicensePath = LicenseFolder(True)}
        Dim msg As String = "", level As Short, code As Integer
        Assert.True(calls.InitCrypkey(msg, level, code))
        Assert.False(calls.AuthorizeForUse(0, msg, level, code))
        ' With the library present, initialization passes and authorization is refused with code
        ' -4 and level 1.
        Assert.Equal(-4, code)
        Assert.Equal(1S, level)

        Dim lic As New CyvoFen.Licensing With {.LicensePath = LicenseFolder(True)}
        Assert.StartsWith("Program Never Authorized", Assert.Throws(Of LicensingException)(Sub() lic.Initialize()).Message)
        ' IsEval is a property, so it is read inside a Function lambda for Assert.Throws.
        Assert.Throws(Of LicensingException)(Function() lic.IsEval)
        Assert.StartsWith("Set Eval Period Failed", Assert.Throws(Of LicensingException)(Sub() lic.GrantEval()).Message)
        Assert.StartsWith("Site Key Check Failed", Assert.Throws(Of LicensingException)(Sub() lic.SaveSiteKey("1234")).Message)
    End Sub

    <Fact>
    Public Sub LicenseGUIShowsTheRefusal()
        Using form As New Form, gui As New LicenseGUI With {.PathForLicense = LicenseFolder(True)}
            form.Controls.Add(gui)
            form.Show()
            ' Lets the work queued by showing the form run before the labels are read.
            Application.DoEvents()
            Dim status As Label = CType(gui.Controls.Find("lblStatus", True)(0), Label)
            Assert.StartsWith("Program Never Authorized", status.Text)
            ' A site code is shown even though authorization was refused.
            Assert.NotEqual("", gui.Controls.Find("lblSiteCode", True)(0).Text)
            CType(gui.Controls.Find("btEval", True)(0), Button).PerformClick()
            ' Each button reports its refusal in the same status label, replacing the earlier
            ' text.
            Assert.StartsWith("Set Eval Period Failed", status.Text)
            CType(gui.Controls.Find("btActivate", True)(0), Button).PerformClick()
            Assert.StartsWith("Site Key Check Failed", status.Text)
        End Using
    End Sub

End Class
