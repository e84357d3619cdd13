Imports CyvoFen.MELVAVEL
Imports CyvoFen.MELVAVEL.Wizards

''' <summary>
''' Each wizard family from its command to the rows it saves, then the rules its pages check.
''' </summary>
Public Class WizardFamilyTests

    ''' <summary>
    ''' Drives the concept wizard from its Concepts.Add command through its pages. A breakpoint of
    ''' -5 must be refused first. The test then checks the saved concept, cost center, price levels,
    ''' prep categories and prep sequences in the database.
    ''' </summary>
    <Fact>
    Public Sub ConceptWizardSavesBreakpointLevelsCostCentersAndPrepRefusingANegativeBreakpoint()
        ' Start appends Date.Now.Ticks to the name, so repeated runs get separate databases. It
        ' asserts the admin login and returns a root work item that already holds a ConceptService
        ' for the command to use.
        Dim root = WizardDriver.Start("WizardsConcept")

        ' The command opens the wizard modally. Run's 50 ms timer finds the visible AeroWizard
        ' inside that dialog's loop, wraps it and runs these steps, then cancels the dialog if
        ' they left DialogResult at None. An exception in the steps is rethrown as
        ' InvalidOperationException after the dialog closes.
        WizardDriver.Run(New ConceptCommands("Concepts.Add", root),
            Sub(w)
                ' Given a string, Click asserts a single control of that name under the current
                ' page and calls its protected OnClick through reflection, so Click is raised
                ' without mouse input.
                w.Click("cmdCreateConceptFromScratch")
                w.Type("txtConceptName", "Diner")
                w.Type("txtConceptDescription", "All day diner")
                ' Next calls PerformClick on the first button captioned Next or Finish among the
                ' wizard's nested controls, so the page change is done before the next step.
                w.Next()
                ' The assertion after the following Next expects the page to refuse this negative
                ' breakpoint.
                w.Type("txtInventoryBreakpoint", "-5")
                w.Next()
                Assert.IsType(Of ConceptEnterInventoryBreakpoint)(w.Page)
                ' The closing query looks for 500, which also shows the refused -5 was not kept.
                w.Type("txtInventoryBreakpoint", "500")
                w.Next()
                ' Edit writes the value into row 0, column 1, then raises OnCellEndEdit for that
                ' cell, in the order a user's edit produces, so the page's end-of-edit handling
                ' sees the new value.
                w.Edit("dgvMajorCategories", 0, 1, "Food")
                w.Next()
                w.Edit("dgvMinorCategories", 0, 1, "Entrees")
                w.Next()
                w.Click("cmdNoEnforceMajorRanges")
                For Each name In {"Regular", "Happy Hour", "Late Night"}
                    ' AddRow makes the grid's new row current at column 1, begins an edit, types
                    ' into the editing control and ends the edit, committing one more row; the
                    ' three names land in rows 0, 1 and 2.
                    w.AddRow("dgvPriceLevels", 1, name)
                Next
                w.Next()
                Assert.IsType(Of ConceptEnterCostCenters)(w.Page)
                w.AddRow("dgvCostCenters", 1, "Kitchen")
                ' Only the name was typed, so the 1 in CostCenterNumber must come from the page
                ' numbering the added row.
                Assert.Equal(1, w.Find(Of DataGridView)("dgvCostCenters").Rows(0).Cells("CostCenterNumber").Value)
                w.Next()
                ' Yes opens the prep category grid; the two rows are later expected as numbers 1
                ' and 2 in the order typed.
                w.Click("cmdYesPrepCategories")
                w.AddRow("dgvPrepCategories", 1, "Hot line")
                w.AddRow("dgvPrepCategories", 1, "Cold line")
                w.Next()
                w.Click("cmdYesPrepSequences")
                w.AddRow("dgvPrepSequences", 1, "Apps")
                w.AddRow("dgvPrepSequences", 1, "Mains")
                ' Two presses with no input reach the page holding cmdSave.
                w.Next()
                w.Next()
                w.Click("cmdSave")
            End Sub)

        ' Count turns its values into SqlParameters named @p0, @p1 and so on by position and
        ' returns the scalar as an Integer.
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Concepts] WHERE ConceptName = @p0 AND ConceptInventoryBreakpoint = 500", "Diner"))
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.CostCenters] WHERE CostCenterName = @p0 AND CostCenterNumber = 1", "Kitchen"))
        ' The CASE gives the number a name should have and NULL for other names, so a row counts
        ' only when both match: Happy Hour counts only with PriceLevelNumber 2. A count of 3 means
        ' the levels were numbered 1 to 3 in the order added.
        Assert.Equal(3, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.PriceLevels] WHERE PriceLevelNumber = CASE PriceLevelName WHEN @p0 THEN 1 WHEN @p1 THEN 2 WHEN @p2 THEN 3 END", "Regular", "Happy Hour", "Late Night"))
        Assert.Equal(2, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.PrepCategories] WHERE PrepCategoryNumber = CASE PrepCategoryName WHEN @p0 THEN 1 WHEN @p1 THEN 2 END", "Hot line", "Cold line"))
        Assert.Equal(2, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.PrepSequences] WHERE PrepSequenceNumber = CASE PrepSequenceName WHEN @p0 THEN 1 WHEN @p1 THEN 2 END", "Apps", "Mains"))
    End Sub

    ''' <summary>
    ''' Opens the cost center page directly, with an unsaved concept that has no cost centers, and
    ''' expects Next to be refused with the page's error text.
    ''' </summary>
    <Fact>
    Public Sub ConceptCostCenterPageRefusesNextWithNoCostCenter()
        ' This Run overload copies the session entries into Frame.WizardSession before
        ' Go(startPage), so the page finds the concept under ConceptRef when shown.
        WizardDriver.Run(GetType(ConceptEnterCostCenters), New Hashtable From {{"ConceptRef", New DataObjects.Concept With {.Name = "No centers"}}},
            Sub(w)
                ' MouseNext needs exactly one FlowLayoutPanel directly on the form holding exactly
                ' one Next button; Single throws otherwise.
                WizardDriver.MouseNext(w.Wizard)
                Assert.IsType(Of ConceptEnterCostCenters)(w.Page)
                Assert.Equal("* At least one cost center must be entered.", w.Find(Of Label)("lblErrorMessage").Text)
            End Sub)
    End Sub

    ''' <summary>
    ''' The button's item comes from NewItem and has no price. In modify mode the timed price page
    ''' is expected to let Next through to the project page.
    ''' </summary>
    <Fact>
    Public Sub TimedPricePageOfAScreenButtonWhoseItemHasNoPriceLetsTheUserGoOn()
        Dim root = WizardDriver.Start("WizardsTimedScreenButton")
        Dim concept = WizardDriver.NewConcept(root, "Timed concept")
        Dim button = concept.CreateButton("Happy hour")
        button.Item = WizardDriver.NewItem(concept, "Happy hour", 7)
        Dim placed As New DataObjects.ScreenButton With {.Name = "Happy hour", .Button = button}

        WizardDriver.Run(GetType(ButtonFunctionEnterTimedPrice), New Hashtable From {{"ConceptRef", concept}, {"ScreenButtonRef", placed}, {"WizardMode", WizardUtilities.WizardMode.WizardModify}},
            Sub(w)
                WizardDriver.MouseNext(w.Wizard)
                Assert.IsType(Of ButtonSelectProject)(w.Page)
            End Sub)
    End Sub

    ''' <summary>
    ''' With 63 categories numbered 1 to 63, renaming one must keep the grid's add row, since a 64th
    ''' is still allowed.
    ''' </summary>
    <Fact>
    Public Sub ConceptPrepCategoryPageKeepsItsAddRowAfterARenameAt63Categories()
        Dim root = WizardDriver.Start("WizardsPrep64")
        Dim concept = WizardDriver.NewConcept(root, "Prep concept")
        ' Numbering from 1 makes Station 1 both grid row 0 and the category ItemByNumber(1)
        ' returns.
        For number = 1 To 63
            concept.PrepCategories.Add(concept.CreatePrepCategory("Station " & number, number))
        Next

        WizardDriver.Run(GetType(ConceptEnterPrepCategories), New Hashtable From {{"ConceptRef", concept}, {"WizardMode", WizardUtilities.WizardMode.WizardModify}},
            Sub(w)
                ' NewRowIndex 63 after this means rows 0 to 62 hold the categories with the add
                ' row after them; had the add row gone, DataGridView would report -1.
                w.Edit("dgvPrepCategories", 0, 1, "Grill")
                ' The 64th category is still allowed, so the add row stays.
                Assert.Equal(63, w.Find(Of DataGridView)("dgvPrepCategories").NewRowIndex)
            End Sub)

        ' Read from the in-memory concept; nothing here saves it.
        Assert.Equal("Grill", concept.PrepCategories.ItemByNumber(1).Name)
    End Sub

    ''' <summary>
    ''' Adds a shift tier through ShiftTiersWizard. An empty description must be refused. Two shifts
    ''' follow, numbered 1 and 2 and both mapped to price level 1, and both must be saved.
    ''' </summary>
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
                For Each name In {"Lunch", "Dinner"}
                    w.AddRow("dgvShiftLevels", 1, name)
                Next
                ' Row 1 is Dinner, the second row added, and the page is expected to number it 2.
                Assert.Equal(2, w.Find(Of DataGridView)("dgvShiftLevels").Rows(1).Cells("ShiftNumber").Value)
                w.Next()
                Assert.IsType(Of ShiftTierEnterPriceLevels)(w.Page)
                ' NewConcept gave the concept one price level, Regular, numbered 1. The query
                ' expects both shifts with PriceNumber 1, so index 0 of each combo is expected to
                ' be that level.
                w.Find(Of ComboBox)("cmbShiftMapToPrice1").SelectedIndex = 0
                w.Find(Of ComboBox)("cmbShiftMapToPrice2").SelectedIndex = 0
                w.Next()
                w.Click("cmdSaveChangesYes")
            End Sub)

        Assert.Equal(2, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.ShiftTiers.ShiftLevels] l INNER JOIN [MELVAVEL.ShiftTiers] t ON t.ShiftTierId = l.ShiftTierId WHERE t.ShiftTierName = @p0 AND l.PriceNumber = 1", "Day parts"))
    End Sub

    ''' <summary>
    ''' Starts at the shift level page with an unsaved tier. After Dinner is deleted on a return
    ''' visit, the price level page must hide the second shift's label and combo.
    ''' </summary>
    <Fact>
    Public Sub ShiftDeletedAfterGoingBackIsNoLongerShownForAPriceLevel()
        Dim root = WizardDriver.Start("WizardsShiftDeleted")
        Dim concept = WizardDriver.NewConcept(root, "Shift deleted concept")

        WizardDriver.Run(GetType(ShiftTierEnterShiftLevels), New Hashtable From {{"ConceptRef", concept}, {"ShiftTierRef", concept.CreateShiftTier("Day parts")}},
            Sub(w)
                For Each name In {"Lunch", "Dinner"}
                    w.AddRow("dgvShiftLevels", 1, name)
                Next
                w.Next()
                Assert.True(w.Find(Of Label)("lblShift2").Visible)
                ' Back returns to the shift level page, so the grid found next belongs to it
                ' again.
                w.Back()
                ' The grid has no row headers: a click in Dinner's row, then Shift+Space selects it and Delete deletes it.
                Dim grid = w.Find(Of DataGridView)("dgvShiftLevels")
                WizardDriver.MouseClick(grid, grid.GetCellDisplayRectangle(0, 1, False))
                WizardDriver.Key(grid, Keys.Shift Or Keys.Space)
                WizardDriver.Key(grid, Keys.Delete)
                w.Next()
                Assert.IsType(Of ShiftTierEnterPriceLevels)(w.Page)
                ' Assert.Equal compares the sequences item by item: shift 1's label visible, shift
                ' 2's label and combo hidden.
                Assert.Equal({True, False, False}, {"lblShift1", "lblShift2", "cmbShiftMapToPrice2"}.Select(Function(name) w.Find(Of Control)(name).Visible))
            End Sub)
    End Sub

    ''' <summary>
    ''' Turns a saved shift tier off through the manage command and expects Disabled = 1.
    ''' </summary>
    <Fact>
    Public Sub ShiftTierTurnedOffFromManage()
        Dim root = WizardDriver.Start("WizardsShiftTierOff")
        Dim concept = WizardDriver.NewConcept(root, "Shift off concept")
        Dim tier = concept.CreateShiftTier("Late", True)
        tier.Description = "Late shifts"
        tier.Save(True)

        WizardDriver.Run(New ShiftTiersCommands("ShiftTiersWizardManage", root),
            Sub(w)
                ' Given a non-string, Click searches the page's controls depth first for the first
                ' whose Tag equals the tier object. The manage page is expected to tag a control
                ' with it, and First throws if none matches.
                w.Click(concept.ShiftTiers.Single(Function(t) t.Name = "Late"))
                w.Click("cmdTurnOnOff")
                Assert.IsType(Of ShiftTierTurnOnOff)(w.Page)
                w.Click("cmdTurnShiftTierOnOff")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.ShiftTiers] WHERE ShiftTierName = @p0 AND Disabled = 1", "Late"))
    End Sub

    ''' <summary>
    ''' Adds a tax tier with two levels and picks a sales button item type by mouse. A tax code of
    ''' "x" for the saved menu must be refused and 3 accepted, and all three results are checked in
    ''' the database.
    ''' </summary>
    <Fact>
    Public Sub TaxTierWizardSavesTaxesSalesButtonTypeAndMenuCodesRefusingABadCode()
        Dim root = WizardDriver.Start("WizardsTaxTier")
        Dim concept = WizardDriver.NewConcept(root, "Tax concept")
        ' Number 5 and a save give the menu tax code page a row. The menu's ID ties the last query
        ' to it.
        Dim menu = concept.CreateMenu("Dinner")
        menu.Number = 5
        menu.Save(True)

        WizardDriver.Run(New TaxTierWizardCommand("LaunchTaxTiersWizard", root),
            Sub(w)
                w.Click("cmdAddTaxTier")
                w.Click("cmdCreateBlankTaxTier")
                w.Type("txtTaxTierName", "State")
                w.Type("txtTaxTierDescription", "State taxes")
                w.Next()
                Assert.IsType(Of TaxTierEnterTaxLevel)(w.Page)
                For Each name In {"Sales tax", "Liquor tax"}
                    w.AddRow("dgvTaxLevels", 1, name)
                Next
                Assert.Equal(2, w.Find(Of DataGridView)("dgvTaxLevels").Rows(1).Cells("TaxNumber").Value)
                w.Next()
                Assert.IsType(Of TaxTierEnterMinorCategoryTaxes)(w.Page)
                ' The second tax level's name is expected to head column 5 of the minor category
                ' grid.
                Assert.Equal("Liquor tax", w.Find(Of DataGridView)("dgvTaxMinor").Columns(5).HeaderText)
                w.Next()
                w.Next()
                Assert.IsType(Of TaxTierEnterSalesButtonItemType)(w.Page)
                ' Pick clicks row 0's SalesButtonItemType cell and asserts its list stays shut. It
                ' opens the list with a click on a strip 4 pixels wide ending 6 pixels before the
                ' cell's right edge, then selects entry 1. A click on another visible cell of the
                ' row ends the edit. The query expects SalesButtonItemType = 1.
                w.Pick("dgvTaxMinor", "SalesButtonItemType", 1)
                w.Next()
                w.Next()
                Assert.IsType(Of TaxTierEnterMenuTaxCodes)(w.Page)
                ' The value is set with no end-edit event, so the check falls to Next, which must
                ' keep this page.
                w.Find(Of DataGridView)("dgvMenuTaxCodes").Rows(0).Cells("TaxCode").Value = "x"
                w.Next()
                Assert.IsType(Of TaxTierEnterMenuTaxCodes)(w.Page)
                w.Find(Of DataGridView)("dgvMenuTaxCodes").Rows(0).Cells("TaxCode").Value = "3"
                w.Next()
                w.Click("cmdSaveChangesYes")
            End Sub)

        Assert.Equal(2, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.TaxTiers.TaxLevels] l INNER JOIN [MELVAVEL.TaxTiers] t ON t.TaxTierId = l.TaxTierId WHERE t.TaxTierName = @p0", "State"))
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.TaxTiers.MinorCategories] m INNER JOIN [MELVAVEL.TaxTiers] t ON t.TaxTierId = m.TaxTierId WHERE t.TaxTierName = @p0 AND m.SalesButtonItemType = 1", "State"))
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.TaxTiers.Menu.TaxeCode] c INNER JOIN [MELVAVEL.TaxTiers] t ON t.TaxTierId = c.TaxTierId WHERE t.TaxTierName = @p0 AND c.MenuId = @p1 AND c.TaxCode = 3", "State", menu.ID))
    End Sub

    ''' <summary>
    ''' Turns a saved tax tier off from the modify command; picking the tier by its Tag must lead to
    ''' the modify action page.
    ''' </summary>
    <Fact>
    Public Sub TaxTierTurnedOffFromManage()
        Dim root = WizardDriver.Start("WizardsTaxTierOff")
        Dim concept = WizardDriver.NewConcept(root, "Tax off concept")
        Dim tier = concept.CreateTaxTier("County", True)
        tier.Description = "County taxes"
        tier.Save(True)

        WizardDriver.Run(New TaxTierWizardCommand("LaunchTaxTiersWizardModify", root),
            Sub(w)
                w.Click(concept.TaxTiers.Single(Function(t) t.Name = "County"))
                Assert.IsType(Of TaxTierSelectModifyAction)(w.Page)
                w.Click("cmdTurnOnOff")
                w.Click("cmdTurnTaxTierOnOff")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.TaxTiers] WHERE TaxTierName = @p0 AND Disabled = 1", "County"))
    End Sub

    ''' <summary>
    ''' Adds a discount tier with one level, Employee. Its name must head column 4 of the discount
    ''' grid, and the level must be saved under Staff.
    ''' </summary>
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
                Assert.Equal("Employee", w.Find(Of DataGridView)("dgvDiscountMinor").Columns(4).HeaderText)
                w.Next()
                w.Click("cmdSaveChangesYes")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.DiscountTiers.DiscountLevels] l INNER JOIN [MELVAVEL.DiscountTiers] t ON t.DiscountTierId = l.DiscountTierId WHERE t.DiscountTierName = @p0 AND l.DiscountLevelName = @p1", "Staff", "Employee"))
    End Sub

    ''' <summary>
    ''' Adds a tax rate tier with one rate, Sales at 7.25. Next is refused while column 3 is blank
    ''' and accepted once it is filled.
    ''' </summary>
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
                ' Column 3 is still blank here.
                Assert.IsType(Of TaxRateTierEnterTaxRate)(w.Page)
                w.Edit("dgvTaxRate", 0, 3, "County sales tax")
                w.Next()
                w.Click("cmdSaveChangesYes")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.TaxRateTiers.TaxRates] r INNER JOIN [MELVAVEL.TaxRateTiers] t ON t.TaxRateTierId = r.TaxRateTierId WHERE t.TaxRateTierName = @p0 AND r.TaxRateValue = 7.25", "County"))
    End Sub

    ''' <summary>
    ''' Adds a group, then a tier inside it, and passes the site subscription page without picking a
    ''' site.
    ''' </summary>
    <Fact>
    Public Sub PriceTierGroupWizardSavesGroupAndTier()
        Dim root = WizardDriver.Start("WizardsPriceTierGroup")
        WizardDriver.NewConcept(root, "Price tier concept")

        WizardDriver.Run(New PriceTierCommands("PriceTiersWizard", root),
            Sub(w)
                w.Click("cmdAddPriceTierGroup")
                w.Click("cmdCreateBlankPriceTierGroup")
                w.Type("txtPriceTierName", "Regions")
                w.Type("txtPriceTierDescription", "Regional prices")
                w.Next()
                ' The tier page reuses the box names txtPriceTierName and txtPriceTierDescription;
                ' Find searches only the current page, so these resolve to the tier's boxes.
                w.Click("cmdAddPriceTier")
                w.Click("cmdCreateBlankPriceTier")
                w.Type("txtPriceTierName", "North")
                w.Type("txtPriceTierDescription", "Northern sites")
                w.Next()
                Assert.IsType(Of PriceTierSelectSiteSubscription)(w.Page)
                w.Next()
                w.Click("cmdSaveChangesYes")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.PriceTiers] t INNER JOIN [MELVAVEL.PriceTierGroups] g ON g.PriceTierGroupId = t.PriceTierGroupId WHERE g.PriceTierGroupName = @p0 AND t.PriceTierName = @p1", "Regions", "North"))
    End Sub

    <Fact>
    Public Sub ScreenTierGroupWizardSavesGroupAndTiers()
        Dim root = WizardDriver.Start("WizardsScreenTierGroup")
        WizardDriver.NewConcept(root, "Screen tier concept")

        WizardDriver.Run(New ScreenTierGroupCommands("ScreenTierGroupWizardAdd", root),
            Sub(w)
                w.Type("txtName", "Day parts")
                w.Type("txtDescription", "Screens by day part")
                w.Next()
                ' Rows.Add with cell values works only on a grid with no data source, so this grid
                ' is expected to be unbound.
                w.Find(Of DataGridView)("dgvScreenTiers").Rows.Add("Breakfast", "Morning screens", False, Nothing)
                w.Next()
                w.Next()
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.ScreenTiers] t INNER JOIN [MELVAVEL.ScreenTierGroups] g ON g.ScreenTierGroupId = t.ScreenTierGroupId WHERE g.ScreenTierGroupName = @p0 AND t.ScreenTierName = @p1", "Day parts", "Breakfast"))
    End Sub

    <Fact>
    Public Sub LanguageWizardSavesLanguage()
        Dim root = WizardDriver.Start("WizardsLanguage")
        WizardDriver.NewConcept(root, "Language concept")

        WizardDriver.Run(New LanguageWizardCommand("LaunchLanguagesWizard", root),
            Sub(w)
                w.Click("cmdAddLanguage")
                w.Click("cmdCreateBlankLanguage")
                w.Type("txtLanguageName", "French")
                w.Type("txtLanguageDescription", "Menus in French")
                w.Next()
                w.Click("cmdSaveChangesYes")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Languages] WHERE LanguageName = @p0", "French"))
    End Sub

    ''' <summary>
    ''' A Spanish name for the Lunch menu, typed before a Next, Back and Next round trip, must be
    ''' saved.
    ''' </summary>
    <Fact>
    Public Sub LanguageMenuNameTypedIsSavedAfterBackAndNext()
        Dim root = WizardDriver.Start("WizardsLanguageBack")
        Dim concept = WizardDriver.NewConcept(root, "Language concept")
        ' The loop variable is Object, so Description, Name and Save are late bound; the project
        ' and both languages are saved before the wizard opens.
        For Each named As Object In {concept.CreateProject("Spring menu"), concept.CreateLanguage("English"), concept.CreateLanguage("Spanish")}
            named.Description = named.Name
            named.Save(True)
        Next
        Dim menu = concept.CreateMenu("Lunch")
        menu.Number = 1
        ' The menu belongs to the only project created.
        menu.Project = concept.Projects(0)
        menu.Save(True)

        WizardDriver.Run(New LanguageWizardCommand("LaunchLanguagesWizard", root),
            Sub(w)
                w.Click("cmdManageLanguage")
                ' Languages is cast to Language to find Spanish; Click then looks for the control
                ' tagged with that object.
                w.Click(concept.Languages.Cast(Of DataObjects.Language)().First(Function(l) l.Name = "Spanish"))
                w.Click("cmdChangeSettings")
                w.Next()
                ' The last column of row 0 is expected to hold the translated name.
                w.Edit("dgvSearchResults", 0, w.Find(Of DataGridView)("dgvSearchResults").ColumnCount - 1, "Almuerzo")
                w.Next()
                w.Back()
                w.Next()
                w.Click("cmdSaveChangesYes")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Languages.Strings] WHERE ObjectId = @p0 AND PropertyValue = @p1", menu.ID, "Almuerzo"))
    End Sub

    ''' <summary>
    ''' Adds a menu screen from scratch, picks the first screen tier group and expects the screen
    ''' saved with that group's ID.
    ''' </summary>
    <Fact>
    Public Sub ScreenWizardSavesScreen()
        Dim root = WizardDriver.Start("WizardsScreen")
        Dim concept = WizardDriver.NewConcept(root, "Screen concept")
        Dim group = concept.CreateScreenTierGroup()
        group.Name = "Day parts"
        group.Description = "Screens by day part"
        group.AppendScreenTier("Breakfast")
        group.Save(True)

        WizardDriver.Run(New ScreenWizardCommand("LaunchScreenWizard", root),
            Sub(w)
                w.Click("cmdAddScreen")
                w.Click("cmdMenuScreen")
                w.Click("cmdCreateScreenFromScratch")
                w.Type("txtScreenName", "Lunch")
                w.Type("txtScreenDescription", "Lunch items")
                w.Next()
                w.Next()
                Assert.IsType(Of ScreenSelectScreenTierGroup)(w.Page)
                w.Find(Of ComboBox)("cmbScreenTierGroups").SelectedIndex = 0
                w.Next()
                w.Next()
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Screens] WHERE ScreenName = @p0 AND ScreenTierGroupId = @p1", "Lunch", group.ID))
    End Sub

    ''' <summary>Managing a menu screen, the type button offers the local screen that its click makes.</summary>
    <Fact>
    Public Sub ScreenTypeButtonOffersALocalScreenForAMenuScreen()
        Dim root = WizardDriver.Start("WizardsScreenTypeButton")
        Dim concept = WizardDriver.NewConcept(root, "Screen type concept")
        ' The lines after rely on the concept having a screen tier group and a project once this
        ' returns.
        MoreFamilyTests.SaveTiers(concept)
        Dim lunch = concept.CreateScreen("Lunch", 1)
        lunch.ScreenType = Cyvofen.MELVAVEL.DataObjects.Screen.ScreenTypes.Menu
        lunch.ScreenTierGroup = concept.ScreenTierGroups(0)
        lunch.Project = concept.Projects(0)
        lunch.Save(True)

        WizardDriver.Run(New ScreenWizardCommand("LaunchScreenWizardModify", root),
            Sub(w)
                ' DoubleClick makes row 0's first visible cell current and raises
                ' OnCellDoubleClick for it.
                w.DoubleClick("dgvSearchResults", 0)
                Assert.Equal("Change to a local screen", w.Find(Of Control)("cmdScreenType").Text)
            End Sub)
    End Sub

    ''' <summary>
    ''' Picks the second of two groups, then opens and cancels the add-group wizard; the pick must
    ''' survive.
    ''' </summary>
    <Fact>
    Public Sub ScreenTierGroupPickedStaysPickedAfterTheAddGroupWizardCloses()
        Dim root = WizardDriver.Start("WizardsScreenGroupPick")
        Dim concept = WizardDriver.NewConcept(root, "Screen group pick concept")
        For Each name In {"Breakfast parts", "Dinner parts"}
            Dim group = concept.CreateScreenTierGroup(name)
            group.Description = name
            group.Save(True)
        Next

        WizardDriver.Run(GetType(ScreenSelectScreenTierGroup), New Hashtable From {{"ConceptRef", concept}, {"ScreenRef", concept.CreateScreen("Lunch", 1)}},
            Sub(w)
                Dim groups = w.Find(Of ComboBox)("cmbScreenTierGroups")
                groups.SelectedIndex = 1
                ' A nested Run. The click opens a second AeroWizard modally inside these steps.
                ' The outer timer stopped before the steps began. The new timer takes the last
                ' open AeroWizard, the inner one, checks its page, and sets its DialogResult to
                ' Cancel, closing it and returning here.
                WizardDriver.Run(Sub() w.Click("cmdGroup"), Sub(add) Assert.IsType(Of ScreenTierGroupSelectAction)(add.Page))
                Assert.Equal(1, groups.SelectedIndex)
            End Sub)
    End Sub

    ''' <summary>
    ''' Adds a menu numbered 5. With no project picked an error must show; the save goes through
    ''' once one is picked.
    ''' </summary>
    <Fact>
    Public Sub MenuWizardSavesMenuRefusingAMissingProject()
        Dim root = WizardDriver.Start("WizardsMenu")
        Dim concept = WizardDriver.NewConcept(root, "Menu concept")
        Dim project = concept.CreateProject("Spring menu")
        project.Description = "Spring roll-out"
        project.Save(True)

        WizardDriver.Run(New MenuWizardCommand("LaunchMenuWizard", root),
            Sub(w)
                w.Click("cmdAddMenu")
                w.Click("cmdCreateNewMenu")
                w.Type("txtMenuName", "Dinner")
                w.Type("txtMenuDescription", "Dinner menu")
                w.Next()
                w.Type("txtMenuNumber", "5")
                ' Pages before the project page are passed without input.
                Do Until TypeOf w.Page Is ProjectSelectProjectSubscription
                    w.Next()
                Loop
                ' -1 clears the selection, the missing project the page must refuse.
                w.Find(Of ComboBox)("cmbProjects").SelectedIndex = -1
                w.Next()
                Assert.True(w.Find(Of Label)("lblErrorMessage").Visible)
                ' Spring menu is the only project created, so index 0 is expected to be it.
                w.Find(Of ComboBox)("cmbProjects").SelectedIndex = 0
                w.Next()
                w.Click("cmdSaveMenu")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Menus] WHERE MenuName = @p0 AND MenuNumber = 5", "Dinner"))
    End Sub

    ''' <summary>
    ''' A new item numbered 100 clashes with the saved Burger. The first save must offer 1; the
    ''' second must store it as ItemOverrideNumber.
    ''' </summary>
    <Fact>
    Public Sub ItemSaveOffersTheNextNumberWhenTheNumberIsTaken()
        Dim root = WizardDriver.Start("WizardsItemNumber")
        Dim concept = WizardDriver.NewConcept(root, "Item concept")
        ' Set on the in-memory concept only.
        concept.InventoryBreakpoint = 1000
        WizardDriver.NewItem(concept, "Burger", 100).Save(True)
        Dim session As New Hashtable From {{"ConceptRef", concept}, {"ItemRef", WizardDriver.NewItem(concept, "Fries", 100)}, {"WizardMode", WizardUtilities.WizardMode.WizardAdd}}

        WizardDriver.Run(GetType(ItemSaveExit), session,
            Sub(w)
                w.Click("cmdSave")
                Assert.True(w.Find(Of Label)("lblAlterateNumber").Visible)
                Assert.Equal("1", w.Find(Of TextBox)("txtAlternateNumber").Text)
                w.Click("cmdSave")
                ' The page itself set OK, so Run's cancel does not apply.
                Assert.Equal(DialogResult.OK, w.Wizard.DialogResult)
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Items] WHERE ItemName = @p0 AND ItemOverrideNumber = 1", "Fries"))
    End Sub

    ''' <summary>
    ''' Covers typed as 0 must replace the item's 2 when Next is pressed.
    ''' </summary>
    <Fact>
    Public Sub ItemCoversChangedToZeroAreKept()
        Dim root = WizardDriver.Start("WizardsItemCovers")
        Dim concept = WizardDriver.NewConcept(root, "Covers concept")
        Dim item = WizardDriver.NewItem(concept, "Burger", 100)
        item.Covers = 2D
        Dim session As New Hashtable From {{"ConceptRef", concept}, {"ItemRef", item}, {"WizardMode", WizardUtilities.WizardMode.WizardAdd}}

        WizardDriver.Run(GetType(ItemSelectAdvancedAdditionalOptions), session,
            Sub(w)
                w.Type("txtCovers", "0")
                w.Next()
                Assert.IsType(Of ItemSelectAdvancedAdditionalOptions2)(w.Page)
            End Sub)

        ' Read from the item object held in the session; nothing is saved.
        Assert.Equal(0D, item.Covers)
    End Sub

    ''' <summary>
    ''' Builds a price reduction coupon on a priced item. An amount of 0 must be refused and 2
    ''' accepted, stored as an item price of -2.
    ''' </summary>
    <Fact>
    Public Sub CouponWizardSavesPriceReductionRefusingAZeroAmount()
        Dim root = WizardDriver.Start("WizardsCoupon")
        Dim concept = WizardDriver.NewConcept(root, "Comp concept")
        ' PricedItem saves the only item, priced 5.50 at level 1, so search row 0 is expected to
        ' be it.
        WizardDriver.PricedItem(concept, "Two off", 900)

        WizardDriver.Run(New CouponWizardCommand("LaunchCouponWizard", root),
            Sub(w)
                w.Click("cmdAddCoupon")
                w.Click("cmdCreateNewCoupon")
                w.Click("cmdPriceReductionCoupon")
                w.DoubleClick("dgvSearchResults", 0)
                ' Three presses reach the amount page; the pages between are not checked.
                w.Next()
                w.Next()
                w.Next()
                w.Type("txtReductionAmount", "0")
                w.Next()
                Assert.IsType(Of CouponEnterAmount)(w.Page)
                w.Type("txtReductionAmount", "2")
                w.Next()
                w.Click("cmdSingleItem")
                w.Next()
                w.Click("cmdSave")
            End Sub)

        ' Joins the coupon to its button and the button's item prices. CInt turns the enum into
        ' the integer the column holds.
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Coupons] c INNER JOIN [MELVAVEL.Buttons] b ON b.ButtonId = c.ButtonId INNER JOIN [MELVAVEL.Items.Prices] p ON p.ItemId = b.ItemId WHERE c.CouponName = @p0 AND c.CouponType = @p1 AND p.ItemPrice = -2", "Two off", CInt(Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.PriceReduction)))
    End Sub

    <Fact>
    Public Sub CouponWizardSavesAnOpenDollarCouponWithQuantityOne()
        Dim root = WizardDriver.Start("WizardsOpenDollar")
        Dim concept = WizardDriver.NewConcept(root, "Open dollar concept")
        WizardDriver.PricedItem(concept, "Any amount", 900)

        WizardDriver.Run(New CouponWizardCommand("LaunchCouponWizard", root),
            Sub(w)
                ' Array.ForEach passes each name to Click, whose Object parameter receives a
                ' String and looks the control up by name.
                Array.ForEach({"cmdAddCoupon", "cmdCreateNewCoupon", "cmdOpenDollarCoupon"}, AddressOf w.Click)
                w.DoubleClick("dgvSearchResults", 0)
                ' At most 12 presses. The loop leaves early on the save page, and the assertion
                ' after it fails if that page never came.
                For pages = 1 To 12
                    If TypeOf w.Page Is CouponSaveExit Then Exit For
                    If TypeOf w.Page Is CouponEnterAmount Then w.Type("txtReductionAmount", "3")
                    w.Next()
                Next
                Assert.IsType(Of CouponSaveExit)(w.Page)
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Coupons] WHERE CouponName = @p0 AND CouponIsOpenDollar = 1 AND CouponCompQuantity = 1", "Any amount"))
    End Sub

    ''' <summary>
    ''' Runs the coupon wizard twice on a concept with one prep category, first with no prep
    ''' sequence, then with one. Both runs must pass the prep category page and save a coupon.
    ''' </summary>
    <Fact>
    Public Sub CompInAConceptWithPrepCategoriesPassesThemAndIsSavedWithOrWithoutPrepSequences()
        Dim root = WizardDriver.Start("WizardsCompPrep")
        Dim concept = WizardDriver.NewConcept(root, "Comp prep concept")
        concept.PrepCategories.Add(concept.CreatePrepCategory("Fryer", 1))
        For Each name In {"Deli deal", "Soup deal"}
            ' The sequence is added only before the second run.
            If name = "Soup deal" Then concept.PrepSequences.Add(concept.CreatePrepSequence("First", 1))
            concept.Save(True)
            ' 900 plus the sequence count gives Deli deal 900 and Soup deal 901, so the numbers
            ' don't clash.
            WizardDriver.PricedItem(concept, name, 900 + concept.PrepSequences.Count)
            Dim pages As New List(Of Type)
            WizardDriver.Run(New CouponWizardCommand("LaunchCouponWizard", root),
                Sub(w)
                    Array.ForEach({"cmdAddCoupon", "cmdCreateNewCoupon", "cmdDiscounts", "cmdOpenDollarMaxAmount"}, AddressOf w.Click)
                    ' Picks the first row whose CanEdit cell is true.
                    w.DoubleClick("dgvSearchResults", w.Find(Of DataGridView)("dgvSearchResults").Rows.Cast(Of DataGridViewRow).First(Function(r) CBool(r.Cells("CanEdit").Value)).Index)
                    ' Records each page type before pressing Next, up to 12. Stopping on
                    ' ButtonSaveExit as well lets the assertion below fail rather than pressing
                    ' on.
                    Do Until pages.Count = 12 OrElse TypeOf w.Page Is CouponSaveExit OrElse TypeOf w.Page Is ButtonSaveExit
                        pages.Add(w.Page.GetType())
                        If TypeOf w.Page Is CouponEnterAmount Then w.Type("txtReductionAmount", "5")
                        w.Next()
                    Loop
                    Assert.Contains(GetType(ButtonSelectPrepCategory), pages)
                    Assert.IsType(Of CouponSaveExit)(w.Page)
                    w.Click("cmdSave")
                End Sub)
        Next

        ' Both coupons must be open-dollar-to-max with an item price of 5, the amount typed.
        Assert.Equal(2, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Coupons] c INNER JOIN [MELVAVEL.Buttons] b ON b.ButtonId = c.ButtonId INNER JOIN [MELVAVEL.Items.Prices] p ON p.ItemId = b.ItemId WHERE c.CouponType = @p0 AND p.ItemPrice = 5", CInt(Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.OpenDollarToMaxAmount)))
    End Sub

    ''' <summary>
    ''' A minimum purchase of 0 must be refused. A minimum of 2 must give two qualifier groups, an
    ''' empty group cannot be left, and adding one more gives groups numbered 1 to 3.
    ''' </summary>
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
                ' Instead of using the minor category page, the test fills group 1 itself and
                ' reopens the group page with Frame.Go, so the page reloads with a non-empty
                ' group.
                coupon.Qualifiers(0).MinorCategories.Add(minor)
                w.Wizard.Frame.Go(GetType(CouponSelectGroupQualifier))
                w.Click("cmdNextGroup")
                Assert.IsType(Of CouponSelectAlternateGroupQualifier)(w.Page)
                ' A minimum of 2 gives two groups, so the second is titled 2 of 2.
                Assert.Equal("Add coupon qualifiers to group 2 of 2", w.Page.Title)
                coupon.Qualifiers(1).MinorCategories.Add(minor)
                w.Wizard.Frame.Go(GetType(CouponSelectAlternateGroupQualifier))
                w.Click("cmdNextGroup")
                Assert.IsType(Of CouponManageGroupQualifiers)(w.Page)
                ' Yes adds a group, making the title 3 of 3.
                w.Click("cmdYes")
                Assert.Equal("Add coupon qualifiers to group 3 of 3", w.Page.Title)
            End Sub)

        Assert.Equal({1, 2, 3}, coupon.Qualifiers.Select(Function(q) q.SequenceNumber).ToArray())
    End Sub

    ''' <summary>
    ''' Adds a project tied to the concept's only site.
    ''' </summary>
    <Fact>
    Public Sub ProjectWizardSavesProjectWithItsSite()
        Dim root = WizardDriver.Start("WizardsProject")
        Dim site = WizardDriver.NewSite(WizardDriver.NewConcept(root, "Project concept"))

        WizardDriver.Run(New ProjectWizardCommand("LaunchProjectWizard", root),
            Sub(w)
                w.Click("cmdAddProject")
                w.Click("cmdCreateBlankGroup")
                w.Type("txtProjectName", "Spring menu")
                w.Type("txtProjectDescription", "Spring roll-out")
                w.Next()
                ' The tick goes into the DataTable behind the grid's DataView, so no grid cell
                ' events run. CType throws if the grid is not bound to a DataView.
                CType(w.Find(Of DataGridView)("dgvSearchResults").DataSource, DataView).Table.Rows(0)("AssociateProject") = True
                w.Next()
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Projects.Sites] s INNER JOIN [MELVAVEL.Projects] p ON p.ProjectId = s.ProjectId WHERE p.ProjectName = @p0 AND s.SiteId = @p1", "Spring menu", site.ID))
    End Sub

    <Fact>
    Public Sub SiteGroupWizardSavesGroupWithItsSite()
        Dim root = WizardDriver.Start("WizardsSiteGroup")
        Dim site = WizardDriver.NewSite(WizardDriver.NewConcept(root, "Site group concept"))

        WizardDriver.Run(New SiteGroupCommands("SiteGroupWizard", root),
            Sub(w)
                w.Click("cmdAddSiteGroup")
                w.Click("cmdCreateBlankSiteGroup")
                w.Type("txtSiteGroupName", "Downtown")
                w.Type("txtSiteGroupDescription", "Downtown sites")
                w.Next()
                CType(w.Find(Of DataGridView)("dgvSearchResults").DataSource, DataView).Table.Rows(0)("AssociateSiteGroup") = True
                w.Next()
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Groups.Sites] s INNER JOIN [MELVAVEL.Groups] g ON g.GroupId = s.GroupId WHERE g.GroupName = @p0 AND s.SiteId = @p1", "Downtown", site.ID))
    End Sub

    ''' <summary>
    ''' The header box ticks all three sites. One is unticked while only selected sites show, and
    ''' only the other two must be saved.
    ''' </summary>
    <Fact>
    Public Sub SiteGroupSiteUntickedUnderShowSelectedIsSaved()
        Dim root = WizardDriver.Start("WizardsSiteGroupSelected")
        Dim concept = WizardDriver.NewConcept(root, "Site group concept")
        ' Numbers come from 101 + i: Bayfront 101, Harborview 102, Pier Point 103.
        Dim sites = {"Bayfront", "Harborview", "Pier Point"}.Select(Function(name, i) concept.CreateSite(name, CStr(101 + i))).ToArray()
        For Each site In sites
            site.Save(True)
        Next
        concept.LoadSites(False)

        WizardDriver.Run(New SiteGroupCommands("SiteGroupWizard", root),
            Sub(w)
                w.Click("cmdAddSiteGroup")
                w.Click("cmdCreateBlankSiteGroup")
                w.Type("txtSiteGroupName", "Bay")
                w.Type("txtSiteGroupDescription", "Bay sites")
                w.Next()
                Dim grid = w.Find(Of DataGridView)("dgvSearchResults")
                ' Clicks the cell of a named column in a given row by mouse.
                Dim click = Sub(column As String, row As Integer) WizardDriver.MouseClick(grid, grid.GetCellDisplayRectangle(grid.Columns(column).Index, row, False))
                ' The header box ticks all three.
                WizardDriver.MouseClickHeaderBox(grid, "AssociateSiteGroup")
                ' All three are ticked, so the selected view still holds Harborview at row 1.
                Dim selected = w.Find(Of RadioButton)("rbSelected")
                WizardDriver.MouseClick(selected, selected.ClientRectangle)
                ' Harborview's box: the first click selects it, the second unticks it; a click on Bayfront's name then commits it as Harborview leaves the list.
                click("AssociateSiteGroup", 1)
                click("AssociateSiteGroup", 1)
                click("SiteName", 0)
                Dim all = w.Find(Of RadioButton)("rbAll")
                WizardDriver.MouseClick(all, all.ClientRectangle)
                ' CBool throws on a null cell, so each cell must hold a boolean.
                Assert.Equal({True, False, True}, grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CBool(r.Cells("AssociateSiteGroup").Value)))
                WizardDriver.MouseNext(w.Wizard)
                w.Click("cmdSave")
            End Sub)

        ' One Count per site: Bayfront and Pier Point linked to Bay, Harborview not.
        Assert.Equal({1, 0, 1}, sites.Select(Function(site) WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Groups.Sites] s INNER JOIN [MELVAVEL.Groups] g ON g.GroupId = s.GroupId WHERE g.GroupName = @p0 AND s.SiteId = @p1", "Bay", site.ID)))
    End Sub

    ''' <summary>
    ''' Ticks North for a site, then adds South through a nested site group wizard. North must stay
    ''' ticked and South unticked.
    ''' </summary>
    <Fact>
    Public Sub SiteGroupTickedForASiteStaysTickedAfterAGroupIsAdded()
        Dim root = WizardDriver.Start("WizardsSiteGroupTick")
        Dim concept = WizardDriver.NewConcept(root, "Site group tick concept")
        Dim site = WizardDriver.NewSite(concept)
        concept.CreateGroup("North").Save(True)
        Dim session As New Hashtable From {{"ConceptRef", concept}, {"SiteRef", site}, {"AssociateSiteGroupMode", True}, {"AssociateSiteGroupNextPage", GetType(SiteSaveExit)}}

        WizardDriver.Run(GetType(SiteGroupSelectSiteGroup), session,
            Sub(w)
                Dim table = CType(w.Find(Of DataGridView)("dgvSearchResults").DataSource, DataView).Table
                ' North is the only group, so it is row 0 of the bound table.
                table.Rows(0)("AssociateSiteGroup") = True
                ' If the inner Save leaves the dialog open, Run cancels it.
                WizardDriver.Run(Sub() w.Click("cmdAddSiteGroup"),
                    Sub(add)
                        add.Click("cmdCreateBlankSiteGroup")
                        add.Type("txtSiteGroupName", "South")
                        add.Type("txtSiteGroupDescription", "South sites")
                        add.Next()
                        add.Next()
                        add.Click("cmdSave")
                    End Sub)
                ' The table is fetched from the grid again instead of reusing the earlier
                ' reference.
                table = CType(w.Find(Of DataGridView)("dgvSearchResults").DataSource, DataView).Table
                ' Single requires exactly one row per name in the filter.
                Assert.Equal({True, False}, {"North", "South"}.Select(Function(name) CBool(table.Select("SiteGroupName = '" & name & "'").Single()("AssociateSiteGroup"))))
            End Sub)
    End Sub

    ''' <summary>
    ''' Types 2.6 as the memo validation number and expects the item's price numbered 10 to hold 3,
    ''' rounded rather than cut to 2.
    ''' </summary>
    <Fact>
    Public Sub MemoValidationNumberIsStoredAsAWholeNumber()
        Dim root = WizardDriver.Start("WizardsMemoNumber")
        Dim concept = WizardDriver.NewConcept(root, "Memo concept")
        Dim button = concept.CreateButton("Gift card")
        button.Item = WizardDriver.PricedItem(concept, "Gift card", 8)

        WizardDriver.Run(GetType(ButtonFunctionEnterMemoValidationNumber), New Hashtable From {{"ConceptRef", concept}, {"ButtonRef", button}, {"ButtonPropertiesRef", button.Properties}, {"WizardMode", WizardUtilities.WizardMode.WizardAdd}},
            Sub(w)
                w.Type("txtMemoValidationNumber", "2.6")
                w.Next()
                Assert.IsType(Of ButtonChooseModifierType)(w.Page)
            End Sub)

        ' Single requires exactly one price numbered 10 on the item.
        Assert.Equal(3D, button.Item.Prices.Single(Function(p) p.Number = 10).Price)
    End Sub

End Class
