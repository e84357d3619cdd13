Imports CyvoFen.MELVAVEL
Imports CyvoFen.MELVAVEL.Wizards
Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' Wizard pages that show what is stored and save what is typed on them.
''' </summary>
Partial Public Class MoreFamilyTests

    ''' <summary>
    ''' A screen with one master button is saved before any wizard runs, so the design wizard's
    ''' search lists it and double-clicking row 0 opens the designer on it.
    ''' </summary>
    <Fact>
    Public Sub ScreenDesignerShowsTheSavedLayoutWhenOpened()
        Dim root = WizardDriver.Start("WizardsReopenScreen")
        Dim concept = WizardDriver.NewConcept(root, "Reopen concept")
        SaveTiers(concept)
        Dim lunch = concept.CreateScreen("Lunch", 1)
        lunch.Description = "Lunch items"
        lunch.ScreenTierGroup = concept.ScreenTierGroups(0)
        lunch.Project = concept.Projects(0)
        ' The layout's first control is expected to show the text Burger, which is the name passed
        ' to SaveButton for the button wrapped here.
        lunch.MasterScreenButtons.Add(New ScreenButton(SaveButton(concept, "Burger")))
        lunch.Save(True)

        ' The first lambda drives the design wizard up to the point where the designer opens, and
        ' the second receives that designer as its argument.
        WizardDriver.Run(Of Designers.ScreenDesigner)(
            Sub() WizardDriver.Run(New ScreenWizardCommand("LaunchScreenWizardDesign", root), Sub(w) w.DoubleClick("dgvSearchResults", 0)),
            Sub(designer) Assert.Equal("Burger", WizardDriver.Find(Of Control)(designer, "screenLayout").Controls(0).Text))
    End Sub

    ''' <summary>Finish on the design wizard's screen list with no screen double-clicked closes the wizard and opens no designer.</summary>
    <Fact>
    Public Sub ScreenDesignWizardFinishedWithNoScreenChosenOpensNoDesigner()
        Dim root = WizardDriver.Start("WizardsDesignNoScreen")
        WizardDriver.NewConcept(root, "Design no screen")
        ' Next is pressed on the first page without double-clicking any row, and the check after
        ' Run looks for any ScreenDesigner among the application's open forms.
        WizardDriver.Run(New ScreenWizardCommand("LaunchScreenWizardDesign", root), Sub(w) w.Next())
        Assert.Empty(System.Windows.Forms.Application.OpenForms.OfType(Of Designers.ScreenDesigner)())
    End Sub

    <Fact>
    Public Sub ScreenDesignerPlacesAFunctionButton()
        Dim root = WizardDriver.Start("WizardsFunctionCell")
        Dim concept = WizardDriver.NewConcept(root, "Function cell concept")
        SaveTiers(concept)
        Dim drinks = SaveButton(concept, "Drinks")
        ' The type is set before the second Save so that the stored button is a function button
        ' before the designer is opened.
        drinks.ButtonType = Button.ButtonTypes.Function
        drinks.Save(True)
        ' The add button's name is passed in, and the returned screen's ID is then used to find
        ' the layout row that placed the function button.
        Dim lunch = PlaceOnNewScreen(root, concept, "cmdAddFunctionButton")
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Screens.Layouts] WHERE ScreenId = @p0 AND ButtonId = @p1", lunch.ID, drinks.ID))
    End Sub

    ''' <summary>The designer opened on a coupon screen offers coupon buttons and no function buttons.</summary>
    <Fact>
    Public Sub ScreenDesignerOffersCouponsOnACouponScreen()
        Dim root = WizardDriver.Start("WizardsCouponScreen")
        Dim concept = WizardDriver.NewConcept(root, "Coupon screen concept")
        SaveTiers(concept)
        Dim coupons = concept.CreateScreen("Coupons", 1)
        ' Setting the Coupon screen type is the only difference from the lunch screen set up
        ' above, and it is what the two Enabled checks below depend on.
        coupons.ScreenType = Screen.ScreenTypes.Coupon
        coupons.ScreenTierGroup = concept.ScreenTierGroups(0)
        coupons.Project = concept.Projects(0)
        coupons.Save(True)

        WizardDriver.Run(Of Designers.ScreenDesigner)(
            Sub() WizardDriver.Run(New ScreenWizardCommand("LaunchScreenWizardDesign", root), Sub(w) w.DoubleClick("dgvSearchResults", 0)),
            Sub(designer)
                ' The lookup uses NonPublic with Instance, so it finds only non-public instance
                ' properties of the designer by name and returns them as Object.
                Dim item = Function(name As String) GetType(Designers.ScreenDesigner).GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(designer)
                Assert.True(item("cmdAddCouponButton").Enabled)
                Assert.False(item("cmdAddFunctionButton").Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub ManageScreenTiersListsAndRenamesTheGroupsTier()
        Dim root = WizardDriver.Start("WizardsManageScreenTiers")
        Dim concept = WizardDriver.NewConcept(root, "Screen tiers concept")
        SaveTiers(concept)

        WizardDriver.Run(New ScreenTierGroupCommands("ScreenTierGroupWizardManage", root),
            Sub(w)
                w.DoubleClick("dgvGroups", 0)
                w.Click("cmdModifyScreenTiers")
                ' Row 0, column 0 is expected to hold Breakfast, the first tier name stored by
                ' SaveTiers, before that cell is renamed to Early.
                Assert.Equal("Breakfast", w.Find(Of DataGridView)("dgvScreenTiers").Rows(0).Cells(0).Value)
                w.Edit("dgvScreenTiers", 0, 0, "Early")
                w.Next()
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.ScreenTiers] WHERE ScreenTierName = @p0", "Early"))
    End Sub

    <Fact>
    Public Sub PricesTypedForANewPriceTierAreSaved()
        Dim root = WizardDriver.Start("WizardsNewTierPrices")
        Dim concept = WizardDriver.NewConcept(root, "New tier concept")
        Dim item = WizardDriver.PricedItem(concept, "Burger", 100)
        ' The new tier is saved before the wizard starts, so the tier panel has an Uptown button
        ' to click once the prices page is open.
        Dim uptown = item.PriceTierGroup.AppendPriceTier("Uptown")
        uptown.Save(True)

        WizardDriver.Run(New PriceTierCommands("PriceTiersWizardManage", root),
            Sub(w)
                w.Click(w.Find(Of Control)("flpPriceTier").Controls(0).Tag)
                w.Click("cmdChangePrices")
                ' The Uptown button is found by its text rather than by position, and its Tag is
                ' what gets clicked.
                w.Click(w.Find(Of Control)("flpPriceTier").Controls.Cast(Of Control)().First(Function(b) b.Text = "Uptown").Tag)
                ' Edit takes a column index, so the index is looked up by the column name; the
                ' value is a decimal, 7.25D.
                w.Edit("dgvPriceTierLevel", 0, w.Find(Of DataGridView)("dgvPriceTierLevel").Columns("PriceLevelNumber1").Index, 7.25D)
                w.Next()
                w.Click("cmdSaveChangesYes")
            End Sub)

        ' The count matches on the item, the new tier and a price of 7.25, so it finds only a
        ' price typed for Uptown.
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Items.Prices] WHERE ItemId = @p0 AND PriceTierId = @p1 AND ItemPrice = 7.25", item.ID, uptown.ID))
    End Sub

    <Fact>
    Public Sub ManageAButtonListsTheConceptsButtons()
        Dim root = WizardDriver.Start("WizardsManageButton")
        Dim concept = WizardDriver.NewConcept(root, "Manage button concept")
        SaveTiers(concept)
        SaveButton(concept, "Burger")
        ' A modifier button and a function button are added beside Burger, so the search grid is
        ' expected to list all three buttons whatever their type.
        For Each type In {Button.ButtonTypes.Modifier, Button.ButtonTypes.Function}
            Dim other = concept.CreateButton(type.ToString())
            other.ButtonType = type
            other.Save(True)
        Next

        WizardDriver.Run(New ButtonWizardCommand("LaunchButtonWizardModify", root),
            Sub(w) Assert.Equal(3, w.Find(Of DataGridView)("dgvSearchResults").Rows.Count))
    End Sub

End Class
