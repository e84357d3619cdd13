Imports CyvoFen.MELVAVEL
Imports CyvoFen.MELVAVEL.Wizards

''' <summary>
''' Each wizard family from its command to the rows it saves, then the rules its pages check.
''' </summary>
Public Class WizardFamilyTests

    <Fact>
    Public Sub ConceptWizardSavesBreakpointAndCostCentersRefusingANegativeBreakpoint()
        Dim root = WizardDriver.Start("WizardsConcept")

        WizardDriver.Run(New ConceptCommands("Concepts.Add", root),
            Sub(w)
                w.Click("cmdCreateConceptFromScratch")
                w.Type("txtConceptName", "Diner")
                w.Type("txtConceptDescription", "All day diner")
                w.Next()
                w.Type("txtInventoryBreakpoint", "-5")
                w.Next()
                Assert.IsType(Of ConceptEnterInventoryBreakpoint)(w.Page)
                w.Type("txtInventoryBreakpoint", "500")
                w.Next()
                w.Edit("dgvMajorCategories", 0, 1, "Food")
                w.Next()
                w.Edit("dgvMinorCategories", 0, 1, "Entrees")
                w.Next()
                w.Click("cmdNoEnforceMajorRanges")
                w.AddRow("dgvPriceLevels", 1, "Regular")
                w.Next()
                Assert.IsType(Of ConceptEnterCostCenters)(w.Page)
                w.Find(Of DataGridView)("dgvCostCenters").Rows.Add(Nothing, "Kitchen")
                w.Next()
                w.Click("cmdNoPrepCategories")
                w.Click("cmdNoPrepSequences")
                w.Next()
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Concepts] WHERE ConceptName = @p0 AND ConceptInventoryBreakpoint = 500", "Diner"))
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.CostCenters] WHERE CostCenterName = @p0 AND CostCenterNumber = 1", "Kitchen"))
    End Sub

    <Fact>
    Public Sub ShiftTierWizardSavesTierAndShiftsRefusingAnEmptyDescription()
        Dim root = WizardDriver.Start("WizardsShiftTier")
        WizardDriver.NewConcept(root, "Shift concept")

        WizardDriver.Run(New ShiftTiersCommands("ShiftTiersWizard", root),
            Sub(w)
                Assert.IsType(Of ShiftTierSelectActions)(w.Page)
                w.Click("cmdAddShiftTier")
                w.Click("cmdCreateBlankShiftTier")
                w.Type("txtShiftTierName", "Day parts")
                w.Type("txtShiftTierDescription", "")
                w.Next()
                Assert.IsType(Of ShiftTierEnterName)(w.Page)
                w.Type("txtShiftTierDescription", "Lunch and dinner")
                w.Next()
                With w.Find(Of DataGridView)("dgvShiftLevels").Rows
                    .Add(Nothing, "Lunch")
                    .Add(Nothing, "Dinner")
                End With
                w.Next()
                Assert.IsType(Of ShiftTierEnterPriceLevels)(w.Page)
                w.Find(Of ComboBox)("cmbShiftMapToPrice1").SelectedIndex = 0
                w.Find(Of ComboBox)("cmbShiftMapToPrice2").SelectedIndex = 0
                w.Next()
                w.Click("cmdSaveChangesYes")
            End Sub)

        Assert.Equal(2, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.ShiftTiers.ShiftLevels] l INNER JOIN [MELVAVEL.ShiftTiers] t ON t.ShiftTierId = l.ShiftTierId WHERE t.ShiftTierName = @p0 AND l.PriceNumber = 1", "Day parts"))
    End Sub

    <Fact>
    Public Sub ShiftTierTurnedOffFromManage()
        Dim root = WizardDriver.Start("WizardsShiftTierOff")
        Dim concept = WizardDriver.NewConcept(root, "Shift off concept")
        Dim tier = concept.CreateShiftTier("Late", True)
        tier.Description = "Late shifts"
        tier.Save(True)

        WizardDriver.Run(New ShiftTiersCommands("ShiftTiersWizardManage", root),
            Sub(w)
                w.Click(concept.ShiftTiers.Single(Function(t) t.Name = "Late"))
                w.Click("cmdTurnOnOff")
                Assert.IsType(Of ShiftTierTurnOnOff)(w.Page)
                w.Click("cmdTurnShiftTierOnOff")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.ShiftTiers] WHERE ShiftTierName = @p0 AND Disabled = 1", "Late"))
    End Sub

    <Fact>
    Public Sub TaxTierWizardSavesTierTaxesAndMenuCodes()
        Dim root = WizardDriver.Start("WizardsTaxTier")
        WizardDriver.NewConcept(root, "Tax concept")

        WizardDriver.Run(New TaxTierWizardCommand("LaunchTaxTiersWizard", root),
            Sub(w)
                w.Click("cmdAddTaxTier")
                w.Click("cmdCreateBlankTaxTier")
                w.Type("txtTaxTierName", "State")
                w.Type("txtTaxTierDescription", "State taxes")
                w.Next()
                Assert.IsType(Of TaxTierEnterTaxLevel)(w.Page)
                w.Find(Of DataGridView)("dgvTaxLevels").Rows.Add(Nothing, "Sales tax")
                w.Next()
                Assert.IsType(Of TaxTierEnterMinorCategoryTaxes)(w.Page)
                w.Next()
                w.Next()
                w.Next()
                w.Next()
                Assert.IsType(Of TaxTierEnterMenuTaxCodes)(w.Page)
                w.Next()
                w.Click("cmdSaveChangesYes")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.TaxTiers.TaxLevels] l INNER JOIN [MELVAVEL.TaxTiers] t ON t.TaxTierId = l.TaxTierId WHERE t.TaxTierName = @p0", "State"))
    End Sub

    <Fact>
    Public Sub ItemSaveOffersTheNextNumberWhenTheNumberIsTaken()
        Dim root = WizardDriver.Start("WizardsItemNumber")
        Dim concept = WizardDriver.NewConcept(root, "Item concept")
        NewItem(concept, "Burger", 100).Save(True)
        Dim session As New Hashtable From {{"ConceptRef", concept}, {"ItemRef", NewItem(concept, "Fries", 100)}, {"WizardMode", WizardUtilities.WizardMode.WizardAdd}}

        WizardDriver.Run(GetType(ItemSaveExit), session,
            Sub(w)
                w.Click("cmdSave")
                Assert.True(w.Find(Of Label)("lblAlterateNumber").Visible)
                Assert.Equal("101", w.Find(Of TextBox)("txtAlternateNumber").Text)
                w.Click("cmdSave")
                Assert.Equal(DialogResult.OK, w.Wizard.DialogResult)
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Items] WHERE ItemName = @p0 AND ItemOverrideNumber = 101", "Fries"))
    End Sub

    Private Shared Function NewItem(ByVal concept As Cyvofen.MELVAVEL.DataObjects.Concept, ByVal name As String, ByVal number As Integer) As Cyvofen.MELVAVEL.DataObjects.Item
        Dim item = concept.CreateItem()
        item.Name = name
        item.Number = number
        item.MajorCategory = concept.MajorCategories(0)
        item.MinorCategory = concept.MajorCategories(0).MinorCategories(0)
        Return item
    End Function

End Class
