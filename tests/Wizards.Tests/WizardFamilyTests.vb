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
    Public Sub DiscountTierWizardSavesTierAndLevels()
        Dim root = WizardDriver.Start("WizardsDiscountTier")
        WizardDriver.NewConcept(root, "Discount concept")

        WizardDriver.Run(New DiscountTierWizardCommand("LaunchDiscountTiersWizard", root),
            Sub(w)
                w.Click("cmdAddConceptTier")
                w.Click("cmdCreateBlankDiscountTier")
                w.Type("txtDiscountTierName", "Staff")
                w.Type("txtDiscountTierDescription", "Staff discounts")
                w.Next()
                w.AddRow("dgvDiscountType", 1, "Employee")
                w.Next()
                Assert.IsType(Of DiscountTierEnterDiscounts)(w.Page)
                w.Next()
                w.Click("cmdSaveChangesYes")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.DiscountTiers.DiscountLevels] l INNER JOIN [MELVAVEL.DiscountTiers] t ON t.DiscountTierId = l.DiscountTierId WHERE t.DiscountTierName = @p0 AND l.DiscountLevelName = @p1", "Staff", "Employee"))
    End Sub

    <Fact>
    Public Sub TaxRateTierWizardSavesRatesRefusingABlankCell()
        Dim root = WizardDriver.Start("WizardsTaxRateTier")
        WizardDriver.NewConcept(root, "Tax rate concept")

        WizardDriver.Run(New TaxRateTierWizardCommand("LaunchTaxRateTiersWizard", root),
            Sub(w)
                w.Click("cmdAddTaxRateTier")
                w.Click("cmdCreateBlankTaxRateTier")
                w.Type("txtTaxRateTierName", "County")
                w.Type("txtTaxRateTierDescription", "County rates")
                w.Next()
                w.AddRow("dgvTaxRate", 1, "Sales")
                w.Edit("dgvTaxRate", 0, 2, "7.25")
                w.Next()
                Assert.IsType(Of TaxRateTierEnterTaxRate)(w.Page)
                w.Edit("dgvTaxRate", 0, 3, "County sales tax")
                w.Next()
                w.Click("cmdSaveChangesYes")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.TaxRateTiers.TaxRates] r INNER JOIN [MELVAVEL.TaxRateTiers] t ON t.TaxRateTierId = r.TaxRateTierId WHERE t.TaxRateTierName = @p0 AND r.TaxRateValue = 7.25", "County"))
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

    <Fact>
    Public Sub CouponQualifierGroupsFollowTheMinimumPurchase()
        Dim root = WizardDriver.Start("WizardsCouponGroups")
        Dim concept = WizardDriver.NewConcept(root, "Coupon concept")
        Dim coupon = concept.CreateCoupon()
        coupon.Name = "Two for one"
        Dim minor = concept.MajorCategories(0).MinorCategories(0)
        Dim session As New Hashtable From {{"ConceptRef", concept}, {"CouponRef", coupon}, {"WizardMode", WizardUtilities.WizardMode.WizardAdd}}

        WizardDriver.Run(GetType(CouponEnterMinimumPurchase), session,
            Sub(w)
                w.Type("txtMinimumPurchase", "0")
                w.Next()
                Assert.IsType(Of CouponEnterMinimumPurchase)(w.Page)
                w.Type("txtMinimumPurchase", "2")
                w.Next()
                ' An empty group cannot be left; the minor category page fills it and comes back.
                Assert.False(w.Find(Of Control)("cmdNextGroup").Enabled)
                coupon.Qualifiers(0).MinorCategories.Add(minor)
                w.Wizard.Frame.Go(GetType(CouponSelectGroupQualifier))
                w.Click("cmdNextGroup")
                Assert.IsType(Of CouponSelectAlternateGroupQualifier)(w.Page)
                Assert.Equal("Add coupon qualifiers to group 2 of 2", w.Page.Title)
                coupon.Qualifiers(1).MinorCategories.Add(minor)
                w.Wizard.Frame.Go(GetType(CouponSelectAlternateGroupQualifier))
                w.Click("cmdNextGroup")
                Assert.IsType(Of CouponManageGroupQualifiers)(w.Page)
                w.Click("cmdYes")
                Assert.Equal("Add coupon qualifiers to group 3 of 3", w.Page.Title)
            End Sub)

        Assert.Equal({1, 2, 3}, coupon.Qualifiers.Select(Function(q) q.SequenceNumber).ToArray())
    End Sub

    <Fact>
    Public Sub ModifierGroupWizardSavesGroupWithItsButton()
        Dim root = WizardDriver.Start("WizardsModifierGroup")
        Dim concept = WizardDriver.NewConcept(root, "Modifier concept")
        Dim cheese = concept.CreateButton("Extra cheese")
        cheese.ButtonType = Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.Modifier
        cheese.Save(True)

        WizardDriver.Run(New ModifierGroupWizardCommand("LaunchModifierGroupWizardAdd", root),
            Sub(w)
                w.Click("cmdCreateBlank")
                w.Type("txtName", "Toppings")
                w.Type("txtDescription", "Burger toppings")
                w.Next()
                w.Next()
                w.Find(Of DataGridView)("dgvSearchResults").Rows(0).Cells("Select").Value = True
                w.Next()
                Assert.IsType(Of ModifierGroupDesignModifierScreen)(w.Page)
                Assert.Equal("Extra cheese", w.Find(Of Control)("flpModifierScreen").Controls(0).Text)
                w.Next()
                w.Next()
                w.Next()
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.ModifierGroups.Buttons] b INNER JOIN [MELVAVEL.ModifierGroups] g ON g.ModifierGroupId = b.ModifierGroupId WHERE g.ModifierGroupName = @p0 AND b.ButtonId = @p1", "Toppings", cheese.ID))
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
