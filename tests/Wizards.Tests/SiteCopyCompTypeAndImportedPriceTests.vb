Imports CyvoFen.MELVAVEL
Imports CyvoFen.MELVAVEL.Wizards
Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' Site copy, comp types and imported items' prices.
''' </summary>
Public Class SiteCopyCompTypeAndImportedPriceTests

    ''' <summary>
    ''' The test copies the one existing site, renames the copy Dock, gives it site number 2 and
    ''' saves, then checks that the source row is unchanged and that the copy was stored.
    ''' </summary>
    <Fact>
    Public Sub SiteCopyIsANewSiteRefusingTheSourcesNumber()
        Dim root = WizardDriver.Start("WizardsSiteCopy")
        Dim concept = WizardDriver.NewConcept(root, "Site copy concept")
        Dim source = WizardDriver.NewSite(concept)
        MoreFamilyTests.SaveTiers(concept)

        WizardDriver.Run(New SiteWizardCommand("LaunchSiteWizard", root),
            Sub(w)
                w.Click("cmdAddSite")
                w.Click("cmdCopyExistingSite")
                w.DoubleClick("dgvSearchResults", 0)
                w.Click("cmdModifySettings")
                w.Type("txtSiteName", "Dock")
                w.Next()
                ' After the settings page, the second Next is expected to land on the site number
                ' page, which the IsType check confirms before the number is typed.
                w.Next()
                Assert.IsType(Of SiteEnterSiteNumber)(w.Page)
                w.Type("txtSiteNumber", "2")
                w.Next()
                w.Type("txtCity", "South Portland")
                w.Type("txtState", "ME")
                w.Next()
                MoreFamilyTests.PickSiteTiers(w)
                w.Next()
                w.Next()
                w.Click("cmdSave")
            End Sub)

        ' The source must still have its own ID, the name Main street and site number 1, so the
        ' copy did not overwrite it.
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Sites] WHERE SiteId = @p0 AND SiteName = @p1 AND SiteNumber = 1", source.ID, "Main street"))
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Sites] WHERE SiteName = @p0 AND SiteNumber = 2", "Dock"))
    End Sub

    <Fact>
    Public Sub PercentAndPrevailingCompsReachTheSavePage()
        Dim root = WizardDriver.Start("WizardsCompTypes")
        Dim concept = WizardDriver.NewConcept(root, "Comp types concept")
        WizardDriver.PricedItem(concept, "Ten percent", 900)
        WizardDriver.PricedItem(concept, "Combo", 901)
        ' Each array is the list of buttons clicked for one coupon type: two buttons for a percent
        ' coupon with a maximum amount and one for a prevailing-value coupon. The loop runs the
        ' wizard once for each array.
        For Each buttons In {({"cmdDiscounts", "cmdSetPercentMaxAmount"}), ({"cmdPrevailingCoupon"})}
            WizardDriver.Run(New CouponWizardCommand("LaunchCouponWizard", root),
                Sub(w)
                    w.Click("cmdAddCoupon")
                    w.Click("cmdCreateNewCoupon")
                    Array.ForEach(buttons, AddressOf w.Click)
                    ' The row that is double-clicked is the first one whose CanEdit cell is True,
                    ' not simply row 0.
                    w.DoubleClick("dgvSearchResults", w.Find(Of DataGridView)("dgvSearchResults").Rows.Cast(Of DataGridViewRow).First(Function(r) CBool(r.Cells("CanEdit").Value)).Index)
                    ' The loop presses Next at most eight times. It types 25 on any amount page it
                    ' passes and stops as soon as it reaches the save page.
                    For i = 1 To 8
                        ' The amount check runs before the save-page check, so an amount page
                        ' reached by a Next gets its value typed before the next Next is pressed.
                        If TypeOf w.Page Is CouponEnterAmount Then w.Type("txtReductionAmount", "25")
                        If TypeOf w.Page Is CouponSaveExit Then Exit For
                        w.Next()
                    Next
                    w.Click("cmdSave")
                End Sub)
        Next

        ' The typed amount of 25 is looked up as the price of the coupon button's item, and the
        ' coupon type enum is passed as an integer.
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Coupons] c INNER JOIN [MELVAVEL.Buttons] b ON b.ButtonId = c.ButtonId INNER JOIN [MELVAVEL.Items.Prices] p ON p.ItemId = b.ItemId WHERE c.CouponType = @p0 AND p.ItemPrice = 25", CInt(Coupon.CouponTypes.PercentFixedMaxAmount)))
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Coupons] c INNER JOIN [MELVAVEL.Buttons] b ON b.ButtonId = c.ButtonId WHERE c.CouponType = @p0", CInt(Coupon.CouponTypes.PrevailingValue)))
    End Sub

    <Fact>
    Public Sub ImportedItemsPricesAreManagedOnTheTierPricesPage()
        Dim root = WizardDriver.Start("WizardsImportedPrices")
        Dim concept = WizardDriver.NewConcept(root, "Imported prices concept")
        MoreFamilyTests.SaveTiers(concept)
        concept.LoadPriceTierGroups(False)
        Dim file As String = Path.Combine(Path.GetTempPath(), "WizardsImportedPrices.xml")
        ' The file holds one menu item, Fries, item number 102, with Price1 set to 2.50. The
        ' wizard later changes that price to 2.75.
        IO.File.WriteAllText(file, "<IndataDbf><MenuItem><ItemNumber>102</ItemNumber><Description>Fries</Description><MajorCategory>1</MajorCategory><MinorCategory>1</MinorCategory><Price1>2.50</Price1></MenuItem></IndataDbf>")
        Dim import As New CyvoFen.MELVAVEL.Wizards.Deployment.ItemImport With {.Concept = concept, .Project = concept.Projects(0), .FileName = file}
        ' Because of AndAlso, Save runs only when Import returns True, and the assertion needs
        ' both to be True.
        Assert.True(import.Import() AndAlso import.Save())

        WizardDriver.Run(New ItemWizardCommand("LaunchItemWizardModify", root),
            Sub(w)
                w.DoubleClick("dgvSearchResults", 0)
                w.Click("cmdManagePrices")
                Assert.IsType(Of ItemEnterPriceTierPrices)(w.Page)
                ' The value is set straight on the cell, with no editing control, before Next
                ' moves on to the save page.
                w.Find(Of DataGridView)("dgvPrices").Rows(0).Cells("clmnPrice1").Value = 2.75D
                w.Next()
                w.Click("cmdSave")
            End Sub)

        ' The count needs price level 1 of Fries to hold 2.75, the value set in the grid in place
        ' of the imported 2.50.
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Items.Prices] p INNER JOIN [MELVAVEL.Items] i ON i.ItemId = p.ItemId WHERE i.ItemName = @p0 AND p.PriceLevelNumber = 1 AND p.ItemPrice = 2.75", "Fries"))
    End Sub

End Class
