Imports System.Windows.Forms
Imports TorreTo.Shell.Wizard
Imports System.Windows.Forms.Application

''' <summary>
''' The item import, from a file in the format the item export writes (IndataDbf/MenuItem).
''' </summary>
Partial Public Class DeploymentTests

    ''' <summary>
    ''' The given MenuItem fragments are wrapped in an IndataDbf root and written to a new temp
    ''' folder. They are imported into the concept's first project, and the test fails at once if
    ''' Import returns False.
    ''' </summary>
    Private Shared Function ImportFile(c As Concept, ParamArray menuItems As String()) As ItemImport
        Dim file As String = IO.Path.Combine(TempFolder(), "menu.xml")
        IO.File.WriteAllText(file, "<IndataDbf>" & String.Concat(menuItems) & "</IndataDbf>")
        Dim importer As New ItemImport With {.Concept = c, .Project = c.Projects(0), .FileName = file}
        Assert.True(importer.Import())
        Return importer
    End Function

    <Fact>
    Public Sub ImportKeepsTheCostFromRecipeFlagOfTheFile()
        Dim c As Concept = NewConcept("Import recipe cost", "0109")
        ' The file's Y and N values of CostFromRecipe are expected to become True and False on the
        ' saved items.
        Dim importer As ItemImport = ImportFile(c,
            "<MenuItem><ItemNumber>102</ItemNumber><Description>Fries</Description><MajorCategory>1</MajorCategory><MinorCategory>3</MinorCategory><CostFromRecipe>Y</CostFromRecipe></MenuItem>",
            "<MenuItem><ItemNumber>103</ItemNumber><Description>Salad</Description><MajorCategory>1</MajorCategory><MinorCategory>3</MinorCategory><CostFromRecipe>N</CostFromRecipe></MenuItem>")
        Assert.True(importer.Save())
        ' The concept is reloaded by ID so the flags are read from the database.
        Dim back As New Concept(c.ID)
        back.Load(True)
        Assert.True(back.Items(102).FoodCostFromRecipe)
        Assert.False(back.Items(103).FoodCostFromRecipe)
    End Sub

    ''' <summary>
    ''' Item numbers run from 1 to 60,000, so saving item 70000 throws.
    ''' </summary>
    <Fact>
    Public Sub ImportSaveThatFailsKeepsTheWizardOpenAndSaysSo()
        Dim c As Concept = NewConcept("Import save fails", "0110")
        ' Item 70000 passes Import, which ImportFile asserts. The failure comes only when the save
        ' page writes it to the database.
        Dim importer As ItemImport = ImportFile(c,
            "<MenuItem><ItemNumber>70000</ItemNumber><Description>Shake</Description><MajorCategory>1</MajorCategory><MinorCategory>3</MinorCategory></MenuItem>")
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Using wizard As New AeroWizard
            wizard.Show()
            wizard.Frame.WizardSession("Importer") = importer
            ' Going straight to the save page, with the importer put in the session just before,
            ' starts the database save.
            wizard.Frame.Go(GetType(ImportProcessSaveToDatabase))
            Dim progress As ProgressBar = CType(wizard.Frame.CurrentPage.Controls("pgImportingItems"), ProgressBar)
            Dim until As Date = Now.AddSeconds(30)
            ' The wait ends when the progress bar turns to Blocks style, which this test takes as
            ' the end of the save, or after 30 seconds.
            Do Until progress.Style = ProgressBarStyle.Blocks OrElse Now > until
                DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            ' DialogResult still None means the failed save left the wizard open.
            Assert.Equal(DialogResult.None, wizard.DialogResult)
            ' The status label shows the failure with the 60,000 limit.
            Assert.Contains("60,000", wizard.Frame.CurrentPage.Controls("lblStatusText").Text)
        End Using
    End Sub

    <Fact>
    Public Sub MenuItemsSaveKeepsTheItemsLoadReadsBack()
        Dim file As String = IO.Path.Combine(TempFolder(), "menu.xml")
        IO.File.WriteAllText(file, "<IndataDbf><MenuItem><ItemNumber>102</ItemNumber><Description>Fries</Description></MenuItem></IndataDbf>")
        ' The round trip loads the file, saves it back over the same path and loads it again.
        Dim items As New PosiMenuItems
        items.Load(file)
        items.MenuItems(0).Concept = New Concept()
        items.Save(file)
        items.Load(file)
        ' Single checks that saving and reloading neither dropped nor duplicated the one item.
        Assert.Equal(102, items.MenuItems.Single().ItemNumber)
        Assert.Equal("Fries", items.MenuItems(0).Description)
    End Sub

End Class
