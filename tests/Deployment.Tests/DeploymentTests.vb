Imports System.Data.SqlClient
Imports TorreTo.Shell.Wizard
Imports System.Windows.Forms.Application

''' <summary>
''' Shared by every test in DeploymentTests: the connection points at one test database and the
''' admin login is done once, before any concept is built.
''' </summary>
Public Class DeploymentFixture
    Public Sub New()
        Security.Connection = New Connection(TestDatabase.Create("DeploymentTests"))
        Security.Login("admin", "admin")
    End Sub
End Class

''' <summary>
''' The deployment jobs run as the wizard runs them: the session the export-method and type
''' pages fill, then DeploymentProcessExport and DeploymentProcessSave.
''' </summary>
Public Class DeploymentTests
    Implements IClassFixture(Of DeploymentFixture)

    ''' <summary>
    ''' A concept with categories 1/3 (items 100-199), a price tier, a project with item 101, a
    ''' screen and a menu, a tax rate tier, a language and one site per number given.
    ''' </summary>
    Private Shared Function NewConcept(name As String, ParamArray siteNumbers As String()) As Concept
        Dim c As New Concept(name)
        Dim major As MajorCategory = c.MajorCategories.Add(c.CreateMajorCategory("Food", 1, 0, 0))
        ' Minor category 3 takes item numbers 100 to 199, so item 101 below falls inside it, and
        ' the imports' item 102 and 103 do too.
        Dim minor As MinorCategory = major.MinorCategories.Add(major.CreateMinorCategory("Burgers", 3, 100, 199))
        Dim group As PriceTierGroup = c.PriceTierGroups.Add(c.CreatePriceTierGroup("Prices"))
        Dim tier As PriceTier = group.AppendPriceTier("Regular")
        Dim project As Project = c.Projects.Add(c.CreateProject("Main"))
        Dim rates As TaxRateTier = c.TaxRateTiers.Add(c.CreateTaxRateTier("Rates", True))
        Dim english As Language = c.Languages.Add(c.CreateLanguage("English"))
        ' Each number given becomes one site, tied to the project, the tax rate tier and the
        ' language. Site number 0101 is also the name of the folder the path export writes into.
        For Each number As String In siteNumbers
            Dim site As Site = c.AppendSite("Site " & number, number)
            site.Projects.Add(project)
            site.TaxRateTier = rates
            site.Language = english
        Next
        ' The item is built only after this save and reload, from the saved major, minor and tier
        ' group IDs.
        Assert.True(c.Save(True))
        Concept.LoadConcepts()
        Dim item As Item = c.CreateItem("Cheeseburger")
        item.Number = 101
        item.MajorCategoryID = major.ID
        item.MinorCategoryID = minor.ID
        item.PriceTierGroupId = group.ID
        item.Project = project
        ' Price 1 of 4.75 on the Regular tier is what the path export test reads back as Price1 of
        ' item 101.
        item.Prices.Add(New Price(1, 4.75D, tier.ID))
        c.Items.Add(item)
        Dim screen As Screen = c.Screens.Add(c.CreateScreen("Burgers", 5))
        screen.Project = project
        ' The screen is saved before the menu is created, and the menu then takes the saved screen
        ' and is saved in its turn.
        Assert.True(c.Save(True))
        Dim menu As Menu = c.Menus.Add(c.CreateMenu("Lunch"))
        menu.Number = 1
        menu.Project = project
        menu.Screens.Add(screen)
        Assert.True(c.Save(True))
        Return c
    End Function

    ''' <summary>
    ''' Runs DeploymentProcessExport for one site with the given session values and waits until
    ''' the wizard reaches DeploymentProcessSave; returns the session.
    ''' </summary>
    Private Shared Function Deploy(c As Concept, site As Site, deploymentType As String, ParamArray session As Object()) As Hashtable
        ' The wizard's pages run as a Windows Forms app, so the test thread gets a Forms
        ' synchronization context. Work posted to it runs when DoEvents pumps messages in the wait
        ' loop below.
        Threading.SynchronizationContext.SetSynchronizationContext(New Windows.Forms.WindowsFormsSynchronizationContext())
        Using wizard As New AeroWizard
            wizard.Show()
            With wizard.Frame.WizardSession
                .Item("ConceptRef") = c
                .Item("SiteRef") = site
                .Item("DeployTo") = "Site"
                .Item("DeploymentType") = deploymentType
                .Item("ExportAllModifiers") = True
                ' The remaining arguments are read as key and value pairs. For example,
                ' "ExportToPath", True, "DataFolder", folder sets two session entries.
                For i As Integer = 0 To session.Length - 1 Step 2
                    .Item(session(i)) = session(i + 1)
                Next
            End With
            ' The session must be filled before this call, since the export page reads it when it
            ' starts.
            wizard.Frame.Go(GetType(DeploymentProcessExport))
            ' Messages are pumped every 20 ms until the save page appears or 120 seconds pass. On
            ' a timeout the session is still returned, and the caller's asserts report what the
            ' exporters held.
            Dim until As Date = Now.AddSeconds(120)
            Do Until TypeOf wizard.Frame.CurrentPage Is DeploymentProcessSave OrElse Now > until
                DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            ' The wizard is disposed on return. Callers read the ScreenExporter and ItemExporter
            ' entries that the export page left in the returned session.
            Return wizard.Frame.WizardSession
        End Using
    End Function

    Private Shared Function Errors(session As Hashtable) As String
        ' Screen errors come first, then item errors, joined with " | ". An empty string means
        ' neither exporter reported anything.
        Return String.Join(" | ", CType(session("ScreenExporter"), ScreenExport).Errors.Concat(CType(session("ItemExporter"), ItemExport).Errors))
    End Function

    Private Shared Function TempFolder() As String
        ' A new GUID-named folder keeps each deployment's files apart from other tests and runs.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString)
        IO.Directory.CreateDirectory(folder)
        Return folder
    End Function

    <Fact>
    Public Sub ExportToPathWritesEachSitesFiles()
        Dim c As Concept = NewConcept("Export to path", "0101")
        ' On no button: only exported because the export-method page asks for all modifiers.
        Assert.True(c.ModifierGroups.Add(c.CreateModifierGroup("Toppings")).Save(True))
        Dim folder As String = TempFolder()
        ' With ExportToPath, each site's files go to DataFolder in a subfolder named by the site
        ' number, here 0101.
        Dim session As Hashtable = Deploy(c, c.Sites(0), "DeployAll", "ExportToPath", True, "DataFolder", folder)
        Assert.True(Errors(session) = "", Errors(session))
        Dim screens As String = IO.File.ReadAllText(IO.Path.Combine(folder, "0101", "Screens.xml"))
        Assert.Contains("<Title>Burgers</Title>", screens)
        Assert.Contains("<MenuTitle>Lunch</MenuTitle>", screens)
        Assert.Contains("<Title>Toppings</Title>", screens)
        Dim items As Xml.XmlDocument = New Xml.XmlDocument
        ' Item 101's price 1 of 4.75 is written as the text "4.75".
        items.Load(IO.Path.Combine(folder, "0101", ItemExport.ItemFileName))
        Assert.Equal("4.75", items.SelectSingleNode("IndataDbf/MenuItem[ItemNumber='101']/Price1").InnerText)

        ' A second run of type TaxRates into the same folder writes that site's tax rates to
        ' FldsFlgs.xml.
        Deploy(c, c.Sites(0), "TaxRates", "ExportToPath", True, "DataFolder", folder)
        Dim rates As String = IO.File.ReadAllText(IO.Path.Combine(folder, "0101", "FldsFlgs.xml"))
        Assert.Contains("SiteNumber=""0101""", rates)
        Assert.Contains("<TaxRate Number=""1""", rates)
    End Sub

    <Fact>
    Public Sub TooManyScreensIsRefusedWith2319()
        Dim c As Concept = NewConcept("Too many screens", "0102")
        Dim extras As New List(Of Screen)
        ' These 120 extra screens join Burgers on the menu, 121 in all, one over the limit of 120
        ' that the error names.
        For i As Integer = 1 To 120
            extras.Add(c.Screens.Add(c.CreateScreen("Extra " & i, 0)))
            extras.Last.Project = c.Projects(0)
        Next
        ' As in NewConcept, the screens are saved before the menu takes them.
        Assert.True(c.Save(True))
        extras.ForEach(Sub(s) c.Menus(0).Screens.Add(s))
        Assert.True(c.Save(True))
        Dim folder As String = TempFolder()
        Dim session As Hashtable = Deploy(c, c.Sites(0), "DeployAll", "ExportToPath", True, "DataFolder", folder)
        Assert.Contains("exceeds the maximum limit of 120", Errors(session))
        ' A refused export writes no folder for the site.
        Assert.False(IO.Directory.Exists(IO.Path.Combine(folder, "0102")))
    End Sub

    ''' <summary>
    ''' The landing pad table sits in the test database; site 0103 is in it, site 0104 is not.
    ''' </summary>
    <Fact>
    Public Sub LandingPadCopiesToTheSiteFolderAndRefusesAnUnknownSite()
        Dim c As Concept = NewConcept("Landing pad", "0103", "0104")
        Dim master As String = TempFolder()
        Using cn As New SqlConnection(Security.Connection.ConnectionString)
            cn.Open()
            ' Dropping the table first lets reruns against the same database start from one known
            ' row.
            Call New SqlCommand("IF OBJECT_ID('tblRocketClients') IS NOT NULL DROP TABLE tblRocketClients", cn).ExecuteNonQuery()
            Call New SqlCommand("CREATE TABLE tblRocketClients (UnitNum nvarchar(50), MasterDataPath nvarchar(255))", cn).ExecuteNonQuery()
            Dim insert As New SqlCommand("INSERT INTO tblRocketClients (UnitNum, MasterDataPath) VALUES (@Unit, @Path)", cn)
            insert.Parameters.AddWithValue("@Unit", "0103")
            insert.Parameters.AddWithValue("@Path", master)
            insert.ExecuteNonQuery()
        End Using
        ' The landing pad settings point back at this same test database, where tblRocketClients
        ' maps unit 0103 to the master folder.
        c.LPadSQLEnabled = True
        c.LPadSQLServerName = TestDatabase.Server
        c.LPadSQLDatabaseName = "DeploymentTests"
        c.LPadSQLUserName = "sa"
        c.LPadSQLPassword = "sa"
        Assert.True(c.Save(False))

        Dim session As Hashtable = Deploy(c, c.Sites("Site 0103"), "DeployAll", "Lpad", True)
        Assert.True(Errors(session) = "", Errors(session))
        ' Landing pad files go straight into the MasterDataPath of the unit's row, with no
        ' site-number subfolder.
        Assert.Contains("<Title>Burgers</Title>", IO.File.ReadAllText(IO.Path.Combine(master, "Screens.xml")))

        session = Deploy(c, c.Sites("Site 0104"), "DeployAll", "Lpad", True)
        ' Site 0104 has no row in the table, so its export is refused with this message.
        Assert.Contains("Unit Number '0104' does not exist in lpad.mdb", Errors(session))
    End Sub

    <Fact>
    Public Sub EnhancedDeploymentWritesZipAndInstructions()
        Dim c As Concept = NewConcept("Enhanced", "0105")
        ' The instruction file and the zip payload each go to their own new folder, so the
        ' searches below find only this run's files.
        c.iWayInstructionsFolderPath = TempFolder()
        c.iWayPayloadFolderPath = TempFolder()
        Dim parameters As New DeployParametersObject(Now, 0, Date.MinValue, "Menu", c.iWayPayloadFolderPath)
        Dim session As Hashtable = Deploy(c, c.Sites(0), "DeployAll", "IWay", True, "DeployParameterObject", parameters)
        Assert.True(Errors(session) = "", Errors(session))
        ' The payload zip's name ends in the site number, and Single makes sure there is exactly
        ' one.
        Dim zip As String = IO.Directory.GetFiles(c.iWayPayloadFolderPath, "*-0105.zip").Single()
        Using archive As IO.Compression.ZipArchive = IO.Compression.ZipFile.OpenRead(zip)
            Assert.Contains(archive.Entries, Function(e) e.Name = "Screens.xml")
        End Using
        Dim instructions As New Xml.XmlDocument
        instructions.Load(IO.Directory.GetFiles(c.iWayInstructionsFolderPath, "*-0105.xml").Single())
        Assert.Equal("0105", instructions.SelectSingleNode("Instructions/RestaurantNumber").InnerText)
        ' The instruction file names the restaurant and the payload zip by its file name.
        Assert.Equal(IO.Path.GetFileName(zip), instructions.SelectSingleNode("Instructions/PayloadName").InnerText)
    End Sub

    ''' <summary>
    ''' Item 102 is created in the project; item 900 names a major category the concept lacks.
    ''' </summary>
    <Fact>
    Public Sub ItemImportSavesItemsAndReportsBadCategories()
        Dim c As Concept = NewConcept("Import", "0106")
        Dim file As String = IO.Path.Combine(TempFolder(), "menu.xml")
        ' Item 102 fits category 1/3 and its range of 100 to 199. Item 900 names major category 9,
        ' which NewConcept never creates.
        IO.File.WriteAllText(file, "<IndataDbf>" &
            "<MenuItem><ItemNumber>102</ItemNumber><Description>Fries</Description><MajorCategory>1</MajorCategory><MinorCategory>3</MinorCategory><Price1>2.50</Price1></MenuItem>" &
            "<MenuItem><ItemNumber>900</ItemNumber><Description>Ghost</Description><MajorCategory>9</MajorCategory><MinorCategory>1</MinorCategory></MenuItem>" &
            "</IndataDbf>")
        Dim importer As New ItemImport With {.Concept = c, .Project = c.Projects(0), .FileName = file}
        ' Import still succeeds with one bad row. The bad row is left out of AddedItems and
        ' reported in Errors instead.
        Assert.True(importer.Import())
        Assert.Equal(1, importer.AddedItems.Count)
        Assert.Contains("Item Number 900 'Ghost' has an invalid Major Category of '9'", importer.Errors)
        Assert.True(importer.Save())
        ' A new Concept loaded by ID reads the saved items back from the database, not from the
        ' importer's objects.
        Dim back As New Concept(c.ID)
        back.Load(True)
        Assert.Equal("Fries", back.Items(102).Name)
        Assert.Equal(2.5D, back.Items(102).Prices(0).Price)
    End Sub

    ''' <summary>
    ''' The history service (its stand-in, run as a program) gets the reason and, for each site,
    ''' link records whose key is that of the menu item or menu they name.
    ''' </summary>
    <Fact>
    Public Sub HistoryLinksEachSiteToWhatItGot()
        Dim c As Concept = NewConcept("History", "0107")
        c.EnableDeploymentHistory = True
        c.DeploymentHistoryUrl = "http://127.0.0.1:18733/DeploymentHistory"
        Assert.True(c.Save(False))
        Dim folder As String = TempFolder()
        ' The service program is expected next to the test assembly and is run under mono with the
        ' history URL and the folder where it writes what it receives.
        Dim exe As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(DeploymentTests).Assembly.Location), "DeploymentService.exe")
        Using service As Process = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" {1} ""{2}""", exe, c.DeploymentHistoryUrl, folder)) With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
            ' Reading the first line of output blocks until the service has written something,
            ' before any deployment posts to it.
            service.StandardOutput.ReadLine()
            Deploy(c, c.Sites(0), "DeployAll", "ExportToPath", True, "DataFolder", TempFolder(), "DeploymentReason", "Spring menu")
            ' An empty line on standard input asks the service to finish, and WaitForExit makes
            ' sure its files are written before they are read.
            service.StandardInput.WriteLine()
            service.WaitForExit()
        End Using
        ' Single requires that the service wrote exactly one history file.
        Dim history As XElement = XDocument.Load(IO.Directory.GetFiles(folder, "*.xml").Single()).Root
        Assert.Equal("Spring menu", history.Elements.Single(Function(e) e.Name.LocalName = "DeploymentReason").Value)
        For Each kind As String In {"MenuItem", "Menu"}
            ' For each kind, the single record element's Deployment<kind>Id must equal that of its
            ' parent, which links the record to the item or menu it names.
            Dim record As XElement = history.Descendants.Single(Function(e) e.Name.LocalName = "MELVAVELDeploymentHistory" & kind)
            Dim key As Func(Of XElement, String) = Function(x) x.Elements.Single(Function(e) e.Name.LocalName = "Deployment" & kind & "Id").Value
            Assert.Equal(key(record.Parent), key(record))
        Next
    End Sub
End Class
