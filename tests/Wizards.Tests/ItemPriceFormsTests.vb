Imports CyvoFen.MELVAVEL.Wizards
Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' The item price forms of the Tools menu and the options: export, import and change reasons.
''' </summary>
Public Class ItemPriceFormsTests

    <Fact>
    Public Sub ExportedPricesAreReadBackByTheImport()
        Dim root = WizardDriver.Start("WizardsPriceExport")
        Dim concept = WizardDriver.NewConcept(root, "Price concept")
        Dim item As Item = WizardDriver.PricedItem(concept, "Burger, large", 100)
        Dim file As String = Path.Combine(Path.GetTempPath(), "WizardsPriceExport.csv")

        WizardDriver.Run(Of ExportItemPrices)(Sub() Call New ExportItemPrices With {.CurrentConcept = concept}.ShowDialog(),
            Sub(f)
                WizardDriver.Find(Of TextBox)(f, "txtFilePath").Text = file
                WizardDriver.Find(Of System.Windows.Forms.Button)(f, "OK_Button").PerformClick()
            End Sub)
        Assert.Contains(String.Format("""{0}"",""Downtown"",""100"",""Burger, large"",""5.5"",""0""", item.Prices(0).PriceTierID), IO.File.ReadAllText(file))

        WizardDriver.Run(Of ImportItemPrices)(Sub() Call New ImportItemPrices With {.CurrentConcept = concept, .CsvFileFolderPath = file}.ShowDialog(),
            Sub(f)
                WizardDriver.WaitFor(Function() WizardDriver.Find(Of System.Windows.Forms.Button)(f, "OK_Button").Enabled)
                Assert.Equal(1, WizardDriver.Find(Of DataGridView)(f, "dgvItemPrices").Rows.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub ChangeReasonsAreSavedAndOneMustBeChosen()
        Dim root = WizardDriver.Start("WizardsPriceReasons")
        Dim concept = WizardDriver.NewConcept(root, "Reason concept")

        WizardDriver.Run(Of ImportItemPriceChangeReasonSetup)(Sub() Call New ImportItemPriceChangeReasonSetup With {.CurrentConcept = concept}.ShowDialog(),
            Sub(f)
                WizardDriver.Find(Of DataGridView)(f, "dgvReasons").Rows.Add(Nothing, "Menu update")
                WizardDriver.Find(Of System.Windows.Forms.Button)(f, "OK_Button").PerformClick()
            End Sub)
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Item.Price.ChangeReason] WHERE Reason = @p0 AND ConceptId = @p1", "Menu update", concept.ID))

        concept.LoadItemPriceChangeReasons()
        Dim reason As New ImportItemPriceChangeReason With {.CurrentConcept = concept}
        WizardDriver.Run(Of ImportItemPriceChangeReason)(Sub() reason.ShowDialog(),
            Sub(f)
                WizardDriver.Find(Of System.Windows.Forms.Button)(f, "OK_Button").PerformClick()
                Assert.True(WizardDriver.Find(Of Label)(f, "lblErrorMessage").Visible)
                WizardDriver.Find(Of ComboBox)(f, "cmbReason").SelectedIndex = 0
                WizardDriver.Find(Of TextBox)(f, "txtComment").Text = "Spring menu"
                WizardDriver.Find(Of System.Windows.Forms.Button)(f, "OK_Button").PerformClick()
            End Sub)
        Assert.Equal(DialogResult.OK, reason.DialogResult)
        Assert.Equal("Menu update", reason.Reason)
    End Sub

    <Fact>
    Public Sub ItemTierPricesAreSavedFromTheNavPanesStartPage()
        Dim root = WizardDriver.Start("WizardsTierPrices")
        Dim concept = WizardDriver.NewConcept(root, "Tier price concept")
        Dim item As Item = WizardDriver.PricedItem(concept, "Burger, large", 100)
        item.Load(True)
        Dim session As New Hashtable From {{"ItemRef", item}, {"PricesOnly", True}, {"ConceptRef", concept}}

        WizardDriver.Run(GetType(ItemEnterPriceTierPrices), session,
            Sub(w)
                Dim grid = w.Find(Of DataGridView)("dgvPrices")
                Assert.Equal(5.5D, CDec(grid.Rows(0).Cells("clmnPrice1").Value))
                grid.Rows(0).Cells("clmnPrice1").Value = 6.25D
                w.Next()
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Items.Prices] WHERE ItemId = @p0 AND PriceLevelNumber = 1 AND ItemPrice = 6.25", item.ID))
    End Sub

End Class
