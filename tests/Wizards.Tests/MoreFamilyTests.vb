Imports CyvoFen.MELVAVEL
Imports CyvoFen.MELVAVEL.Wizards
Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' The other wizard families, each from its command to the rows it saves.
''' </summary>
Public Class MoreFamilyTests

    ''' <summary>
    ''' Drives the site wizard from its launch command through a blank site. The first number typed,
    ''' 1, is already held by the site made before the wizard opens, so Next must keep the wizard on
    ''' the number page. Only the second number, 2, gets through to the save. The final query needs
    ''' both the name and number 2, so a site saved under 1 would not pass.
    ''' </summary>
    <Fact>
    Public Sub SiteWizardSavesSiteRefusingATakenNumber()
        ' Every test in this class passes Start a database name that no other test uses.
        Dim root = WizardDriver.Start("WizardsSite")
        Dim concept = WizardDriver.NewConcept(root, "Site concept")
        WizardDriver.NewSite(concept)
        ' The site pages offer the tiers and project saved here. PickSiteTiers selects entries in
        ' those dropdowns, so without these rows the indexes it sets would have nothing to select.
        SaveTiers(concept)

        ' Run takes the command that opens the wizard and a block of steps, which is handed the
        ' driver for the open wizard.
        WizardDriver.Run(New SiteWizardCommand("LaunchSiteWizard", root),
            Sub(w)
                w.Click("cmdAddSite")
                w.Click("cmdCreateBlankSite")
                w.Type("txtSiteName", "Harbour")
                w.Type("txtSiteDescription", "Harbour front")
                w.Next()
                ' This number is already held by the site from NewSite, so the Next below is
                ' refused.
                w.Type("txtSiteNumber", "1")
                w.Next()
                Assert.IsType(Of SiteEnterSiteNumber)(w.Page)
                w.Type("txtSiteNumber", "2")
                w.Next()
                ' This page is reached only after the number page has accepted 2.
                w.Type("txtCity", "Portsmouth")
                w.Type("txtState", "NH")
                w.Next()
                Assert.IsType(Of SiteEnterRelatedObjects)(w.Page)
                PickSiteTiers(w)
                w.Next()
                ' PickSiteTiers has already moved past its own pages, so these two steps go on
                ' from the projects to the save page checked next.
                w.Next()
                Assert.IsType(Of SiteSaveExit)(w.Page)
                w.Click("cmdSave")
            End Sub)

        ' The values after the SQL fill its parameters in order, with @p0 first.
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Sites] WHERE SiteName = @p0 AND SiteNumber = 2", "Harbour"))
    End Sub

    ''' <summary>
    ''' Opens the site wizard in modify mode and walks a chain of child wizards, each opened by a
    ''' click in its parent. The workstation list's add opens a picker, the picker's add opens the
    ''' workstation wizard, and that wizard's add opens the application wizard. Each inner Run
    ''' returns once its child has saved, and the parent's steps then carry on from the same page.
    ''' The two queries check that the workstation is joined to site number 1 and the application to
    ''' a workstation.
    ''' </summary>
    <Fact>
    Public Sub WorkstationAndApplicationSavedFromManageSite()
        Dim root = WizardDriver.Start("WizardsWorkstation")
        Dim concept = WizardDriver.NewConcept(root, "Workstation concept")
        ' This is set before the wizard opens; the steps below expect the manage-tiers button to
        ' lead to the workstation page.
        concept.DIFSEnabled = True
        WizardDriver.NewSite(concept)
        SaveTiers(concept)

        WizardDriver.Run(New SiteWizardCommand("LaunchSiteWizardModify", root),
            Sub(w)
                ' Row 0 is taken to be the site that NewSite saved; the double-click opens it for
                ' changing.
                w.DoubleClick("dgvSearchResults", 0)
                w.Click("cmdManageSiteTiers")
                Assert.IsType(Of SiteManageWorkstations)(w.Page)
                ' The first argument is the click that opens the child wizard, and the second is
                ' run against that child.
                WizardDriver.Run(Sub() w.Click("cmdAdd"),
                    Sub(pick)
                        WizardDriver.Run(Sub() pick.Click("cmdAdd"),
                            Sub(ws)
                                ws.Type("txtName", "Till 1")
                                ws.Type("txtDescription", "Front till")
                                ws.Next()
                                WizardDriver.Run(Sub() ws.Click("cmdAdd"),
                                    Sub(app)
                                        app.Type("txtName", "POS")
                                        app.Type("txtDescription", "Point of sale")
                                        app.Next()
                                        app.Click("cmdSave")
                                    End Sub)
                                ' The flag is set on the bound table behind the grid rather than
                                ' through a cell edit, which marks the first application listed to
                                ' go with the workstation without any mouse work.
                                CType(ws.Find(Of DataGridView)("dgvSearchResults").DataSource, DataView).Table.Rows(0)("AssociateApplication") = True
                                ws.Next()
                                ws.Click("cmdSave")
                            End Sub)
                    End Sub)
                ' The wizard is back on the site pages once the picker has closed, and the
                ' remaining pages are walked as when adding a site.
                w.Next()
                PickSiteTiers(w)
                w.Next()
                w.Next()
                w.Click("cmdSave")
            End Sub)

        ' The three-table join gives 1 only if the workstation is linked to the site numbered 1.
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Workstations] w INNER JOIN [MELVAVEL.Sites.Workstations] sw ON sw.WorkstationId = w.WorkstationId INNER JOIN [MELVAVEL.Sites] s ON s.SiteId = sw.SiteId WHERE w.WorkstationName = @p0 AND s.SiteNumber = 1", "Till 1"))
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Workstations.Applications] wa INNER JOIN [MELVAVEL.Applications] a ON a.ApplicationId = wa.ApplicationId WHERE a.ApplicationName = @p0", "POS"))
    End Sub

    ''' <summary>
    ''' Drives the item wizard's add path. An empty name must keep the wizard on the name page; then
    ''' a name, a price and a project are given and the item is saved. The second query checks a
    ''' project link whose ObjectId is the item's ID.
    ''' </summary>
    <Fact>
    Public Sub ItemWizardSavesItemRefusingAnEmptyName()
        Dim root = WizardDriver.Start("WizardsItem")
        Dim concept = WizardDriver.NewConcept(root, "Item concept")
        concept.InventoryBreakpoint = 1000
        SaveTiers(concept)

        WizardDriver.Run(New ItemWizardCommand("LaunchItemWizardAdd", root),
            Sub(w)
                w.Click("cmdCreateNew")
                w.Type("txtItemName", "")
                w.Next()
                ' Next with an empty name is refused, and the wizard stays on the name page.
                Assert.IsType(Of ItemEnterName)(w.Page)
                w.Type("txtItemName", "Burger")
                w.Next()
                w.Next()
                w.Next()
                w.Next()
                Assert.IsType(Of ItemSelectPriceTierOption)(w.Page)
                ' The two No answers lead to the entry box typed next. What is typed there is
                ' expected to come back as the item's price, 4.5, in the first query.
                w.Click("cmdNo")
                w.Click("cmdNo")
                w.Type("txtItemNumber", "4.50")
                w.Next()
                w.Next()
                w.Next()
                ' Index 0 is the first project listed.
                w.Find(Of ComboBox)("cmbProjects").SelectedIndex = 0
                ' The test does not fix how many pages lie between here and the save page; it
                ' steps on until the save page shows.
                Do Until TypeOf w.Page Is ItemSaveExit
                    w.Next()
                Loop
                w.Click("cmdSave")
            End Sub)

        ' The price column compares as a number, so the typed "4.50" matches 4.5.
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Items] i INNER JOIN [MELVAVEL.Items.Prices] p ON p.ItemId = i.ItemId WHERE i.ItemName = @p0 AND p.ItemPrice = 4.5", "Burger"))
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Projects.Items] p INNER JOIN [MELVAVEL.Items] i ON i.ItemId = p.ObjectId WHERE i.ItemName = @p0", "Burger"))
    End Sub

    ''' <summary>Answering No to locally managed prices leaves the item's price type as it was.</summary>
    <Fact>
    Public Sub ItemKeepsItsPriceTypeWhenLocalPricesAreDeclined()
        ' Starts the price-tier option page on its own. The concept, the item and modify mode are
        ' passed in the state table instead of being reached through a launch command.
        Dim root = WizardDriver.Start("WizardsDeclineLocalPrices")
        Dim concept = WizardDriver.NewConcept(root, "Decline concept")
        ' The assertion below reads PriceType from this same object in memory, not from the
        ' database.
        Dim item = WizardDriver.PricedItem(concept, "Burger", 100)

        ' No wizard command is used here; Run is given the page type to show and the values that
        ' page reads by key.
        WizardDriver.Run(GetType(ItemSelectPriceTierOption), New Hashtable From {{"ConceptRef", concept}, {"ItemRef", item}, {"WizardMode", WizardUtilities.WizardMode.WizardModify}},
            Sub(w) WizardDriver.Run(Of Form)(Sub() w.Click("cmdManagedLocally"),
                Sub(box)
                    ' The click opens a message box. Its No button is found by text with the &
                    ' mnemonic marker removed, and Single fails the test unless exactly one button
                    ' matches.
                    Dim no = box.Controls.OfType(Of System.Windows.Forms.Button)().Single(Function(b) b.Text.Replace("&", "") = "No")
                    ' The button is clicked by mouse over its whole client area, as a user would
                    ' click it.
                    WizardDriver.MouseClick(no, no.ClientRectangle)
                End Sub))

        ' Declining must leave the type at Tiered, as PricedItem left it.
        Assert.Equal(Item.PriceTypes.Tiered, item.PriceType)
    End Sub

    ''' <summary>Yes on the item wizard's add-a-price-tier page opens the price tier wizard, which saves a group and tier, and the item wizard goes on.</summary>
    <Fact>
    Public Sub ItemWizardAddsAPriceTierThroughThePriceTierWizard()
        ' Starts on the item wizard's add-a-price-tier page with only the concept in its state.
        ' SaveTiers is not called here, because it saves a tier also named North that would add to
        ' the final count.
        Dim root = WizardDriver.Start("WizardsItemAddsTier")
        Dim concept = WizardDriver.NewConcept(root, "Item tier concept")

        WizardDriver.Run(GetType(PriceTierSelectCreateItem), New Hashtable From {{"ConceptRef", concept}},
            Sub(w)
                ' The Yes click opens the price tier wizard. Its steps create a group, then a tier
                ' inside that group, and then confirm the save.
                WizardDriver.Run(Sub() w.Click("cmdYes"),
                    Sub(tiers)
                        tiers.Click("cmdAddPriceTierGroup")
                        tiers.Click("cmdCreateBlankPriceTierGroup")
                        tiers.Type("txtPriceTierName", "Regions")
                        tiers.Type("txtPriceTierDescription", "Regional prices")
                        tiers.Next()
                        tiers.Click("cmdAddPriceTier")
                        tiers.Click("cmdCreateBlankPriceTier")
                        tiers.Type("txtPriceTierName", "North")
                        tiers.Type("txtPriceTierDescription", "Northern sites")
                        tiers.Next()
                        tiers.Next()
                        tiers.Click("cmdSaveChangesYes")
                    End Sub)
                ' Once the child has closed, the item wizard must have moved on to its action page
                ' rather than staying on the price-tier question.
                Assert.IsType(Of ItemSelectAction)(w.Page)
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.PriceTiers] WHERE PriceTierName = @p0", "North"))
    End Sub

    ''' <summary>
    ''' Adds a global item through the grid. A row is added to the bound table and given 100, the
    ''' number Burger already holds; the wizard refuses it, and the row is then renumbered 101 and
    ''' saved. The final count needs both Fries and 101.
    ''' </summary>
    <Fact>
    Public Sub GlobalItemListSavesNewRowRefusingATakenNumber()
        Dim root = WizardDriver.Start("WizardsGlobalItem")
        Dim concept = WizardDriver.NewConcept(root, "Global concept")
        concept.InventoryBreakpoint = 1000
        SaveTiers(concept)
        Dim burger As New GlobalItem With {.Name = "Burger", .Description = "Burger", .Number = 100}
        ' Burger is saved before the wizard opens, so the number 100 is taken by the time the grid
        ' row is typed.
        burger.Save(True)

        WizardDriver.Run(New ItemWizardCommand("LaunchItemWizard", root),
            Sub(w)
                w.Click("cmdManageGlobalItemList")
                Dim grid = w.Find(Of DataGridView)("dgvGlobalItems")
                ' The first value is left Nothing, and the name and description fill the next two
                ' columns of the bound table.
                CType(grid.DataSource, DataView).Table.Rows.Add(Nothing, "Fries", "French fries")
                ' The grid ends with its blank new-row line, so the added row sits one above it.
                ' With Burger and Fries listed, Count is 3 and row is 1.
                Dim row = grid.Rows.Count - 2
                w.Edit("dgvGlobalItems", row, grid.Columns("GlobalItemNumber").Index, 100)
                w.Next()
                ' Because the number is already in use, the wizard stays on the entry page.
                Assert.IsType(Of GlobalItemEnterMultiple)(w.Page)
                w.Edit("dgvGlobalItems", row, grid.Columns("GlobalItemNumber").Index, 101)
                w.Next()
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Globals.Items] WHERE GlobalItemName = @p0 AND GlobalItemNumber = 101", "Fries"))
    End Sub

    ''' <summary>
    ''' Builds a sales button from scratch for the saved Burger item. An empty bitmap number must be
    ''' refused and 0 accepted. The count checks that the button is tied to Burger's ID and has
    ''' taken the item's name.
    ''' </summary>
    <Fact>
    Public Sub ButtonWizardSavesSalesButtonRefusingAnEmptyBitmapNumber()
        Dim root = WizardDriver.Start("WizardsButton")
        Dim concept = WizardDriver.NewConcept(root, "Button concept")
        SaveTiers(concept)
        Dim burger = SaveItem(concept, "Burger")

        WizardDriver.Run(New ButtonWizardCommand("LaunchButtonWizard", root),
            Sub(w)
                PickFirstItem(w, "cmdSellButton")
                w.Next()
                ' The box is cleared so that the next step tries to leave the page with no number.
                w.Type("txtBitmapNumber", "")
                w.Next()
                ' After the refused Next, the wizard must still be on the page that holds the
                ' bitmap box.
                Assert.IsType(Of MultiRecChangeButtonColor)(w.Page)
                w.Type("txtBitmapNumber", "0")
                w.Next()
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Buttons] WHERE ItemId = @p0 AND ButtonName = @p1", burger.ID, "Burger"))
    End Sub

    ''' <summary>
    ''' Builds a modifier button for Bacon with overrides for the site NewSite makes: a modifier
    ''' type and a prep category. The concept is saved with site prep categories switched on and
    ''' with Fryer before the site and item exist. The three queries check the button's type and one
    ''' override row of each kind for that site.
    ''' </summary>
    <Fact>
    Public Sub ModifierButtonIsSavedWithItsSiteModifierTypeAndPrepCategory()
        Dim root = WizardDriver.Start("WizardsButtonSitePrep")
        Dim concept = WizardDriver.NewConcept(root, "Site prep concept")
        SaveTiers(concept)
        concept.UseSitePrepCategories = True
        Dim fryer = concept.CreatePrepCategory("Fryer", 1)
        concept.PrepCategories.Add(fryer)
        ' The flag and Fryer are saved together so that the wizard can read them.
        concept.Save(True)
        Dim site = WizardDriver.NewSite(concept)
        Dim bacon = SaveItem(concept, "Bacon")

        WizardDriver.Run(New ButtonWizardCommand("LaunchButtonWizard", root),
            Sub(w)
                PickFirstItem(w, "cmdModifyButton")
                ' The strings only name the pages being passed; each turn of the loop is one Next.
                For Each page In {"color", "modifier type"}
                    w.Next()
                Next
                ' Picks entry 2 in the modifier-type combo of the override grid. The third query
                ' expects this pick to be stored as MainItem for the site.
                w.Pick("dgvModifierTypeOverride", "cboModifierType", 2)
                For Each page In {"routing", "prep category"}
                    w.Next()
                Next
                ' The prep-category page must be showing, with "Main street" in its manage
                ' button's description, before any pick is made.
                Assert.Equal("Main street", w.Find(Of TorreTo.Shell.CommandButton)("cmdManagePrepCategories").Description)
                ' Entry 1 is expected to be Fryer, which the second query checks by its ID.
                w.Pick("dgvPrepOverride", "cboPrepCategory", 1)
                w.Next()
                w.Next()
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Buttons] WHERE ItemId = @p0 AND ButtonType = @p1", bacon.ID, CInt(Button.ButtonTypes.Modifier)))
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.ButtonProperty.Overrides.PrepCategory] WHERE SiteId = @p0 AND PrepCategoryId = @p1", site.ID, fryer.ID))
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.ButtonProperty.Overrides.ButtonModifierType] WHERE SiteId = @p0 AND ButtonModifierType = @p1", site.ID, CInt(ButtonProperties.ModifierButtonTypes.MainItem)))
    End Sub

    ''' <summary>
    ''' The type page must refuse Next while no type has been typed. A type is then entered,
    ''' followed by a tag under it, and the join checks that the tag is stored under that type.
    ''' </summary>
    <Fact>
    Public Sub ItemTagWizardSavesTypeAndTagRefusingNoType()
        Dim root = WizardDriver.Start("WizardsItemTag")
        Dim concept = WizardDriver.NewConcept(root, "Tag concept")
        concept.EnableItemTags = True

        WizardDriver.Run(New ItemTagWizardCommand("LaunchItemTagsWizard", root),
            Sub(w)
                w.Click("cmdManageItemTags")
                w.Next()
                Assert.IsType(Of ItemTagEnterItemTagTypes)(w.Page)
                ' Column 1 of a row takes the name.
                w.Edit("dgvItemTagTypes", 0, 1, "Diet")
                w.Next()
                ' Index 0 is the type just entered, and the tag grid then takes tags for that
                ' type.
                w.Find(Of ComboBox)("cmbItemTagType").SelectedIndex = 0
                w.Edit("dgvItemTags", 0, 1, "Vegan")
                w.Next()
                Assert.IsType(Of ItemTagSaveExit)(w.Page)
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.ItemTags] t INNER JOIN [MELVAVEL.ItemTagTypes] y ON y.ItemTagTypeId = t.ItemTagTypeId WHERE y.ItemTagTypeName = @p0 AND t.ItemTagName = @p1", "Diet", "Vegan"))
    End Sub

    ''' <summary>
    ''' Types typed in rows 0 and 3, with rows 1 and 2 left blank, must both be saved. Index 1 of
    ''' the combo is expected to be Allergen, Nuts is entered under it, and the join checks that
    ''' pair.
    ''' </summary>
    <Fact>
    Public Sub ItemTagTypeTypedInALowerRowIsSaved()
        Dim root = WizardDriver.Start("WizardsItemTagTypeRow")
        Dim concept = WizardDriver.NewConcept(root, "Tag type row concept")
        concept.EnableItemTags = True

        WizardDriver.Run(New ItemTagWizardCommand("LaunchItemTagsWizard", root),
            Sub(w)
                w.Click("cmdManageItemTags")
                w.Next()
                w.Edit("dgvItemTagTypes", 0, 1, "Diet")
                w.Edit("dgvItemTagTypes", 3, 1, "Allergen")
                w.Next()
                w.Find(Of ComboBox)("cmbItemTagType").SelectedIndex = 0
                w.Edit("dgvItemTags", 0, 1, "Vegan")
                w.Find(Of ComboBox)("cmbItemTagType").SelectedIndex = 1
                w.Edit("dgvItemTags", 0, 1, "Nuts")
                w.Next()
                Assert.IsType(Of ItemTagSaveExit)(w.Page)
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.ItemTags] t INNER JOIN [MELVAVEL.ItemTagTypes] y ON y.ItemTagTypeId = t.ItemTagTypeId WHERE y.ItemTagTypeName = @p0 AND t.ItemTagName = @p1", "Allergen", "Nuts"))
    End Sub

    ''' <summary>
    ''' A tag typed in row 2, with rows 0 and 1 left empty, must still be saved under Diet.
    ''' </summary>
    <Fact>
    Public Sub ItemTagTypedInALowerRowIsSaved()
        Dim root = WizardDriver.Start("WizardsItemTagRow")
        Dim concept = WizardDriver.NewConcept(root, "Tag row concept")
        concept.EnableItemTags = True

        WizardDriver.Run(New ItemTagWizardCommand("LaunchItemTagsWizard", root),
            Sub(w)
                w.Click("cmdManageItemTags")
                w.Next()
                w.Edit("dgvItemTagTypes", 0, 1, "Diet")
                w.Next()
                w.Find(Of ComboBox)("cmbItemTagType").SelectedIndex = 0
                w.Edit("dgvItemTags", 2, 1, "Vegan")
                w.Next()
                Assert.IsType(Of ItemTagSaveExit)(w.Page)
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.ItemTags] t INNER JOIN [MELVAVEL.ItemTagTypes] y ON y.ItemTagTypeId = t.ItemTagTypeId WHERE y.ItemTagTypeName = @p0 AND t.ItemTagName = @p1", "Diet", "Vegan"))
    End Sub

    ''' <summary>
    ''' Row 0 is clicked twice, so only Fries, row 1, stays ticked. The expected counts follow the
    ''' item order Burger, Fries, Salad.
    ''' </summary>
    <Fact>
    Public Sub ItemTagAssignmentSavesTheBoxesTickedAndUntickedByMouse()
        Assert.Equal({0, 1, 0}, ItemTagsSavedAfter("WizardsItemTagItems",
            Sub(w, grid)
                ClickTagBoxes(grid, {0, 1, 0}, 1)
                w.Next()
            End Sub))
    End Sub

    ''' <summary>
    ''' The header box ticks all three rows. The wizard's own Next is then clicked by mouse rather
    ''' than through w.Next.
    ''' </summary>
    <Fact>
    Public Sub ItemTagAssignmentSavesEveryItemTickedByTheHeaderBox()
        Assert.Equal({1, 1, 1}, ItemTagsSavedAfter("WizardsItemTagAll",
            Sub(w, grid)
                WizardDriver.MouseClickHeaderBox(grid, "ItemTag")
                WizardDriver.MouseNext(w.Wizard)
            End Sub))
    End Sub

    ''' <summary>
    ''' All three rows are ticked, and the Selected filter then lists only ticked items. Burger is
    ''' unticked there, and the All filter brings it back. The grid is read before saving, and the
    ''' saved counts must agree with it: 0, 1, 1.
    ''' </summary>
    <Fact>
    Public Sub ItemTagAssignmentUntickedUnderShowSelectedIsSaved()
        Assert.Equal({0, 1, 1}, ItemTagsSavedAfter("WizardsItemTagSelected",
            Sub(w, grid)
                ClickTagBoxes(grid, {0, 1, 2}, 0)
                Dim selected = w.Find(Of RadioButton)("rbSelected")
                WizardDriver.MouseClick(selected, selected.ClientRectangle)
                ' Burger unticked, then a click on Salad's row commits it as Burger leaves the list.
                ClickTagBoxes(grid, {0}, 2)
                Dim all = w.Find(Of RadioButton)("rbAll")
                WizardDriver.MouseClick(all, all.ClientRectangle)
                ' The ItemTag cell of each row is read in grid order.
                Assert.Equal({False, True, True}, grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CBool(r.Cells("ItemTag").Value)))
                WizardDriver.MouseNext(w.Wizard)
            End Sub))
    End Sub

    ''' <summary>Clicks the "Apply Tag" box of each row in turn, then the Name cell of a row; Mono's grid commits a box on the next click.</summary>
    Private Shared Sub ClickTagBoxes(ByVal grid As DataGridView, ByVal rows As Integer(), ByVal nameRow As Integer)
        ' A repeated row index clicks the same box again and so unticks it: {0, 1, 0} leaves only
        ' row 1 ticked.
        For Each row As Integer In rows
            ' The rectangle is in the grid's own coordinates, so the click is sent to the grid.
            ' Passing False keeps the whole cell rather than just its visible part.
            WizardDriver.MouseClick(grid, grid.GetCellDisplayRectangle(grid.Columns("ItemTag").Index, row, False))
        Next
        WizardDriver.MouseClick(grid, grid.GetCellDisplayRectangle(grid.Columns("ItemName").Index, nameRow, False))
    End Sub

    ''' <summary>A new concept with the items Burger, Fries and Salad and the item tag Diet › Vegan; the item tag assignment page is opened, the steps run on its grid and the page is saved. Gives each item's count of saved Vegan tags.</summary>
    Private Shared Function ItemTagsSavedAfter(ByVal database As String, ByVal steps As Action(Of WizardDriver, DataGridView)) As Integer()
        ' Three items numbered 100, 101 and 102, and one type Diet holding one tag Vegan, are
        ' saved before the wizard opens.
        Dim root = WizardDriver.Start(database)
        Dim concept = WizardDriver.NewConcept(root, "Tag items concept")
        SaveTiers(concept)
        Dim items = {SaveItem(concept, "Burger", 100), SaveItem(concept, "Fries", 101), SaveItem(concept, "Salad", 102)}
        Dim diet = concept.CreateItemTagType("Diet", 1)
        diet.ItemTags.Add(diet.CreateItemTag("Vegan", 1))
        concept.ItemTagTypes.Add(diet)
        concept.SaveItemTagTypes()

        WizardDriver.Run(New ItemTagWizardCommand("LaunchItemTagItemsWizardModify", root),
            Sub(w)
                Dim grid = w.Find(Of DataGridView)("dgvSearchResults")
                ' The tag combo fills after the page opens, so the steps wait until a tag is
                ' chosen in it.
                WizardDriver.WaitFor(Function() w.Find(Of ComboBox)("cmbItemTag").SelectedItem IsNot Nothing)
                steps(w, grid)
                ' Every steps block ends by moving on, so the save button is on the page reached.
                w.Click("cmdSave")
            End Sub)

        ' Counts are taken in the order of the items array, so index 0 is Burger, 1 is Fries and 2
        ' is Salad.
        Return items.Select(Function(item) WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.ItemTag.Items] WHERE ItemId = @p0 AND ItemTagId = @p1", item.ID, diet.ItemTags(0).ID)).ToArray()
    End Function

    ''' <summary>
    ''' Text in the prep minutes box must be refused, with the wizard staying on the advanced
    ''' options page. The value 10 is then accepted, and both items are saved with it, giving a
    ''' count of 2.
    ''' </summary>
    <Fact>
    Public Sub MultipleRecordChangeSavesPrepMinutesOnEachItemRefusingText()
        Assert.Equal(2, PrepMinutesSavedAfter("WizardsMultiRecord",
            Sub(w)
                w.Find(Of CheckBox)("ckPrepMinutes").Checked = True
                w.Type("txtPrepMinutes", "ten")
                w.Next()
                Assert.IsType(Of MultiRecChangeItemAdvanceOption)(w.Page)
                w.Type("txtPrepMinutes", "10")
                w.Next()
            End Sub))
    End Sub

    ''' <summary>Text left in the covers and points boxes once they are unticked is not read on leaving the page.</summary>
    <Fact>
    Public Sub MultipleRecordChangeSavesPrepMinutesPastTextInUntickedCoversAndPoints()
        Assert.Equal(2, PrepMinutesSavedAfter("WizardsMultiUnticked",
            Sub(w)
                ' Each control name is built from a prefix and the box name, as in "ckCovers" and
                ' "txtCovers".
                For Each box In {"Covers", "Points"}
                    w.Find(Of CheckBox)("ck" & box).Checked = True
                    w.Type("txt" & box, "many")
                    w.Find(Of CheckBox)("ck" & box).Checked = False
                Next
                w.Find(Of CheckBox)("ckPrepMinutes").Checked = True
                w.Type("txtPrepMinutes", "10")
                w.Next()
            End Sub))
    End Sub

    ''' <summary>With the items Burger and Fries, opens the multiple record change list of items, ticks both, runs the steps on the advanced options page and saves; gives the count of items saved with 10 prep minutes.</summary>
    Private Shared Function PrepMinutesSavedAfter(ByVal database As String, ByVal steps As Action(Of WizardDriver)) As Integer
        ' Two items are saved, so the expected count of 2 means that the change reached each of
        ' them.
        Dim root = WizardDriver.Start(database)
        Dim concept = WizardDriver.NewConcept(root, "Multi record concept")
        SaveTiers(concept)
        SaveItem(concept, "Burger", 100)
        SaveItem(concept, "Fries", 101)

        WizardDriver.Run(New MultiRecordChangeWizardCommand("LaunchMultiRecordChangeWizardItems", root),
            Sub(w)
                Dim grid = w.Find(Of DataGridView)("dgvSearchResults")
                ' Rows load after the page shows, so the ticks are set only once both rows are
                ' listed.
                WizardDriver.WaitFor(Function() grid.Rows.Count = 2)
                ' The ticks are set on the bound table's Select column rather than by mouse.
                For Each row As DataRow In CType(grid.DataSource, DataView).Table.Rows
                    row("Select") = True
                Next
                w.Next()
                ' This opens the advanced options page that the steps work on.
                w.Click("cmdOptions")
                steps(w)
                w.Click("cmdSave")
            End Sub)

        ' Counts every item in this database that has 10 prep minutes.
        Return WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Items] WHERE ItemPrepMinutes = 10")
    End Function

    ''' <summary>The select-all box, unticked while a search shows ticked rows that it does not match, unticks every row shown.</summary>
    <Fact>
    Public Sub MultipleRecordChangeHeaderBoxUnticksTheItemsAndButtonsShownPastTheSearch()
        ' Rows are ticked one by one, and the search then narrows the list to Salad. A click on
        ' the header box must untick all three rows, leaving each count label at 0. The page type
        ' decides which label is read.
        Assert.Equal({"0 item(s) have been selected.", "0 button(s) have been selected."}, AfterASearch("WizardsMultiHeaderBox", False,
            Function(w, grid)
                WizardDriver.MouseClickHeaderBox(grid, "Select")
                Return w.Find(Of Label)(If(TypeOf w.Page Is MultiRecChangeSelectItems, "lblSelectedItemCount", "lblSelectedButtonCount")).Text
            End Function))
    End Sub

    ''' <summary>Items and buttons ticked by the select-all box stay listed under a search that they do not match.</summary>
    <Fact>
    Public Sub MultipleRecordChangeListsTheItemsAndButtonsTickedByTheHeaderBoxPastTheSearch()
        ' After the header box has ticked all three rows, the Salad search must still list Burger
        ' and Fries. The names are sorted before joining, so grid order does not matter.
        Assert.Equal({"Burger Fries Salad", "Burger Fries Salad"}, AfterASearch("WizardsMultiTickedSearch", True,
            Function(w, grid) String.Join(" ", grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).OrderBy(Function(name) name))))
    End Sub

    ''' <summary>With the items and buttons Burger, Fries and Salad, opens the multiple record change list of items, then of sales buttons; on each, ticks all rows by mouse (by the header box, or else by each row's box), searches for "Salad" and gives what the steps read.</summary>
    Private Shared Function AfterASearch(ByVal database As String, ByVal byHeader As Boolean, ByVal steps As Func(Of WizardDriver, DataGridView, String)) As String()
        Dim root = WizardDriver.Start(database)
        Dim concept = WizardDriver.NewConcept(root, "Multi search concept")
        SaveTiers(concept)
        For Each name In {"Burger", "Fries", "Salad"}
            ' SaveButton saves an item for each button, so both the item list and the sales button
            ' list hold three rows.
            SaveButton(concept, name)
        Next
        ' The list name completes the command string, as in "LaunchMultiRecordChangeWizardItems".
        ' ToArray runs both wizards in order, so the items reading comes first and the buttons
        ' reading second.
        Return {"Items", "Buttons"}.Select(Function(list)
                                               ' This is set inside the steps and read after Run
                                               ' returns.
                                               Dim read As String = Nothing
                                               WizardDriver.Run(New MultiRecordChangeWizardCommand("LaunchMultiRecordChangeWizard" & list, root),
                                                   Sub(w)
                                                       ' The button list needs the sales button kind chosen
                                                       ' before its grid fills.
                                                       If list = "Buttons" Then w.Click("cmdSalesItems")
                                                       Dim grid = w.Find(Of DataGridView)("dgvSearchResults")
                                                       ' Waits for all three rows so that no click lands
                                                       ' before a row is shown.
                                                       WizardDriver.WaitFor(Function() grid.Rows.Count = 3)
                                                       If byHeader Then
                                                           WizardDriver.MouseClickHeaderBox(grid, "Select")
                                                       Else
                                                           For Each row In {0, 1, 2}
                                                               WizardDriver.MouseClick(grid, grid.GetCellDisplayRectangle(grid.Columns("Select").Index, row, False))
                                                           Next
                                                       End If
                                                       ' The search is typed after the ticking, so the
                                                       ' steps see ticked rows that do not match it.
                                                       w.Type("txtSearchWords", "Salad")
                                                       read = steps(w, grid)
                                                   End Sub)
                                               Return read
                                           End Function).ToArray()
    End Function

    ''' <summary>A list that fails to load, here as its item or button is listed in a second project, is reported, not shown part-filled.</summary>
    <Fact>
    Public Sub MultipleRecordChangeReportsAnItemOrButtonListThatFailsToLoad()
        ' The Burger item and button are added to a second project as well as the one SaveButton
        ' gave them, so each is listed in two projects. Both lists are expected to fail and show a
        ' message whose caption is the list's heading.
        Dim root = WizardDriver.Start("WizardsMultiLoadFails")
        Dim concept = WizardDriver.NewConcept(root, "Multi load fails concept")
        SaveTiers(concept)
        Dim burger = SaveButton(concept, "Burger")
        Dim autumn = concept.CreateProject("Autumn menu")
        autumn.Description = autumn.Name
        autumn.Save(True)
        autumn.Items.Add(burger.Item)
        autumn.SaveItems()
        autumn.Buttons.Add(burger)
        autumn.SaveButtons()

        ' The items list loads straight away, while the buttons list needs its kind clicked first.
        Assert.Equal("Select the item(s) you want to change", LoadFailureShown(New MultiRecordChangeWizardCommand("LaunchMultiRecordChangeWizardItems", root), Nothing))
        Assert.Equal("Select the button(s) you want to change", LoadFailureShown(New MultiRecordChangeWizardCommand("LaunchMultiRecordChangeWizardButtons", root), "cmdSalesItems"))
    End Sub

    ''' <summary>Opens a multiple record change list (after a click, if named) until its grid is bound or a message box shows; gives the box's caption, closing it by its OK, or Nothing.</summary>
    Private Shared Function LoadFailureShown(ByVal command As MultiRecordChangeWizardCommand, ByVal click As String) As String
        ' The timer fills this when it finds the box; it stays Nothing if the grid binds first.
        Dim caption As String = Nothing
        WizardDriver.Run(command,
            Sub(w)
                ' A timer ticking every 50 milliseconds looks for the message box. It keeps
                ' ticking while a modal box runs, so it can catch and close a box raised by the
                ' click or by the load.
                Using box As New Timer With {.Interval = 50}
                    AddHandler box.Tick, Sub()
                                             ' The newest open form is taken as the box. A form
                                             ' without an OK button, such as the wizard, is passed
                                             ' over until the next tick.
                                             Dim shown = System.Windows.Forms.Application.OpenForms.Cast(Of Form)().Last()
                                             Dim ok = shown.Controls.OfType(Of System.Windows.Forms.Button)().FirstOrDefault(Function(b) b.Text = "OK")
                                             ' The timer is stopped first so that the box is
                                             ' handled once, and the caption is kept before the
                                             ' click closes the box.
                                             If ok IsNot Nothing Then box.Stop() : caption = shown.Text : WizardDriver.MouseClick(ok, ok.ClientRectangle)
                                         End Sub
                    ' The timer is started before the click, so a box raised by that click, which
                    ' blocks until it is closed, is still caught.
                    box.Start()
                    If click IsNot Nothing Then w.Click(click)
                    ' The wait ends on whichever comes first, a caught box or a bound grid, and
                    ' the Using block then disposes of the timer.
                    WizardDriver.WaitFor(Function() caption IsNot Nothing OrElse w.Find(Of DataGridView)("dgvSearchResults").DataSource IsNot Nothing)
                End Using
            End Sub)
        Return caption
    End Function

    ''' <summary>
    ''' Burger has a price only in the Airport tier, and Fries, made by PricedItem, has none there.
    ''' With Airport shown, Burger lists 6.25 and Fries falls back to its first tier's price, 5.50.
    ''' </summary>
    <Fact>
    Public Sub MultipleRecordChangeListsThePricesOfTheShownTierOrElseOfTheFirstTier()
        Dim root = WizardDriver.Start("WizardsMultiPrices")
        Dim concept = WizardDriver.NewConcept(root, "Multi price concept")
        WizardDriver.PricedItem(concept, "Fries", 101)
        Dim group = concept.PriceTierGroups("Main")
        ' Airport is appended to the Main group, and the group is saved with it.
        Dim airport = group.AppendPriceTier("Airport")
        group.Save(True)
        Dim burger = WizardDriver.NewItem(concept, "Burger", 100)
        burger.PriceTierGroup = group
        burger.Prices.Add(New Price(1, 6.25D, airport.ID))
        burger.Save(True)
        ' The groups are reloaded so that the concept holds the new tier before the wizard reads
        ' it.
        concept.LoadPriceTierGroups(False)

        WizardDriver.Run(New MultiRecordChangeWizardCommand("LaunchMultiRecordChangeWizardItems", root),
            Sub(w)
                Dim grid = w.Find(Of DataGridView)("dgvSearchResults")
                WizardDriver.WaitFor(Function() grid.Rows.Count = 2)
                Assert.Equal("Airport", w.Find(Of ComboBox)("cmbPriceTiers").Text)
                ' FormattedValue gives the text the grid displays, and the rows are expected in
                ' the order Burger, Fries.
                Assert.Equal({"6.25", "5.50"}, grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("ItemPrice").FormattedValue).ToArray())
            End Sub)
    End Sub

    ''' <summary>
    ''' A color map for color 1 is added, and the button's color is set to 1 on the color page. The
    ''' join then checks that the button's property row has ButtonDefaultColor equal to 1.
    ''' </summary>
    <Fact>
    Public Sub MultipleRecordChangeSavesTheButtonsColor()
        Dim root = WizardDriver.Start("WizardsMultiButtons")
        Dim concept = WizardDriver.NewConcept(root, "Multi button concept")
        SaveTiers(concept)
        concept.Colors.Add(concept.CreateColorMap(1, 5))
        Dim burger = SaveButton(concept, "Burger")

        WizardDriver.Run(New MultiRecordChangeWizardCommand("LaunchMultiRecordChangeWizardButtons", root),
            Sub(w)
                w.Click("cmdSalesItems")
                Dim grid = w.Find(Of DataGridView)("dgvSearchResults")
                WizardDriver.WaitFor(Function() grid.Rows.Count = 1)
                ' The only row is Burger's button, and it is ticked on the bound table.
                CType(grid.DataSource, DataView).Table.Rows(0)("Select") = True
                w.Next()
                w.Click("cmdColor")
                w.Find(Of POSiButtonConfig)("buttonConfig").CellColor = 1
                w.Next()
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Buttons] b INNER JOIN [MELVAVEL.Buttons.Properties] p ON p.ButtonPropertyId = b.ButtonPropertyId WHERE b.ButtonId = @p0 AND p.ButtonDefaultColor = 1", burger.ID))
    End Sub

    ''' <summary>
    ''' Ticking the enable box and picking None on the modifier advanced options page is expected to
    ''' store the auto pop-up as hidden and the may-select pop-up as not hidden, as the query
    ''' checks.
    ''' </summary>
    <Fact>
    Public Sub MultipleRecordChangeSavesTheButtonsModifierPopUp()
        Dim root = WizardDriver.Start("WizardsMultiPopUp")
        Dim concept = WizardDriver.NewConcept(root, "Multi pop-up concept")
        SaveTiers(concept)
        Dim burger = SaveButton(concept, "Burger")

        WizardDriver.Run(New MultiRecordChangeWizardCommand("LaunchMultiRecordChangeWizardButtons", root),
            Sub(w)
                w.Click("cmdSalesItems")
                Dim grid = w.Find(Of DataGridView)("dgvSearchResults")
                WizardDriver.WaitFor(Function() grid.Rows.Count = 1)
                CType(grid.DataSource, DataView).Table.Rows(0)("Select") = True
                w.Next()
                w.Click("cmdModifiers")
                w.Click("cmdUpdateModifierAdvancedOptions")
                w.Find(Of CheckBox)("enableModifyModifyMayChanges").Checked = True
                w.Find(Of RadioButton)("optModifyNone").Checked = True
                w.Next()
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Buttons] b INNER JOIN [MELVAVEL.Buttons.Properties] p ON p.ButtonPropertyId = b.ButtonPropertyId WHERE b.ButtonId = @p0 AND p.ButtonHideAutoModifierPopUp = 1 AND p.ButtonHideMaySelectPopUp = 0", burger.ID))
    End Sub

    <Fact>
    Public Sub ScreenDesignerSavesTheAddedItemButton()
        ' Burger's sales button is placed on a new screen through the designer, and the layout
        ' table must then hold one row for that screen and button.
        Dim root = WizardDriver.Start("WizardsScreenDesigner")
        Dim concept = WizardDriver.NewConcept(root, "Designer concept")
        SaveTiers(concept)
        Dim burger = SaveButton(concept, "Burger")
        Dim lunch = PlaceOnNewScreen(root, concept, "cmdAddMenuItemButton")
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Screens.Layouts] WHERE ScreenId = @p0 AND ButtonId = @p1", lunch.ID, burger.ID))
    End Sub

    ''' <summary>Saves a screen "Lunch", opens it in the designer, adds the first button its add command lists and saves the layout.</summary>
    Friend Shared Function PlaceOnNewScreen(ByVal root As TorreTo.CompositeUI.WorkItem, ByVal concept As Concept, ByVal addCommand As String) As Cyvofen.MELVAVEL.DataObjects.Screen
        ' Uses the concept's first screen tier group and first project, so the concept needs at
        ' least one of each saved before this call, as SaveTiers does.
        Dim lunch = concept.CreateScreen("Lunch", 1)
        lunch.Description = "Lunch items"
        lunch.ScreenTierGroup = concept.ScreenTierGroups(0)
        lunch.Project = concept.Projects(0)
        lunch.Save(True)

        ' The outer action opens the screen wizard in design mode, and its double-click on the
        ' first screen opens the designer. Run(Of ScreenDesigner) waits for that form and runs the
        ' steps on it.
        WizardDriver.Run(Of Designers.ScreenDesigner)(
            Sub() WizardDriver.Run(New ScreenWizardCommand("LaunchScreenWizardDesign", root), Sub(w) w.DoubleClick("dgvSearchResults", 0)),
            Sub(designer)
                ' The add command opens a picker, where the first button listed is selected and
                ' added to the screen.
                WizardDriver.Run(Sub() ClickItem(designer, addCommand),
                    Sub(pick)
                        pick.Find(Of DataGridView)("dgvSearchResults").Rows(0).Selected = True
                        pick.Click("cmdAddButtonsToScreen")
                    End Sub)
                ' The layout is saved before the designer is closed.
                ClickItem(designer, "cmdSaveLayout")
                designer.Close()
            End Sub)
        Return lunch
    End Function

    ''' <summary>Saves one active tier of each kind a site must point at, and a project.</summary>
    Friend Shared Sub SaveTiers(ByVal concept As Concept)
        ' The price group gets one tier, North, and the screen tier group one tier, Breakfast. The
        ' screen group's name is set afterwards because its Create call takes none.
        Dim shift = concept.CreateShiftTier("Shifts", True)
        Dim tax = concept.CreateTaxTier("Taxes", True)
        Dim rate = concept.CreateTaxRateTier("Rates", True)
        Dim discount = concept.CreateDiscountTier("Discounts", True)
        Dim language = concept.CreateLanguage("English")
        Dim prices = concept.CreatePriceTierGroup("Regions")
        prices.AppendPriceTier("North")
        Dim screens = concept.CreateScreenTierGroup()
        screens.Name = "Day parts"
        screens.AppendScreenTier("Breakfast")
        Dim project = concept.CreateProject("Spring menu")
        ' Declaring the loop variable As Object binds Description, Name and Save late across the
        ' eight different types. Each object gets a Description equal to its Name and is saved
        ' with True.
        For Each tier As Object In {shift, tax, rate, discount, language, prices, screens, project}
            tier.Description = tier.Name
            tier.Save(True)
        Next
    End Sub

    ''' <summary>Saves an item in the concept's first categories and project.</summary>
    Private Shared Function SaveItem(ByVal concept As Concept, ByVal name As String, Optional ByVal number As Integer = 100) As Item
        ' The number defaults to 100 unless the caller gives one.
        Dim item = WizardDriver.NewItem(concept, name, number)
        ' Each item saved here goes into the concept's first project.
        item.Project = concept.Projects(0)
        item.Save(True)
        Return item
    End Function

    ''' <summary>From the button wizard's action page, starts a new button of a type from scratch and picks the first item.</summary>
    Private Shared Sub PickFirstItem(ByVal w As WizardDriver, ByVal buttonType As String)
        ' The three clicks are add, from scratch, and then the button kind named by the caller,
        ' which lists the items to pick from.
        w.Click("cmdAddButton")
        w.Click("cmdCreateButtonFromScratch")
        w.Click(buttonType)
        ' Row 0 is the first item listed. The two tests that call this save one item each, so it
        ' is that item.
        w.Find(Of DataGridView)("dgvSearchResults").Rows(0).Selected = True
    End Sub

    ''' <summary>Saves a sales button for a new item of that name.</summary>
    Private Shared Function SaveButton(ByVal concept As Concept, ByVal name As String) As Button
        Dim button = concept.CreateButton(name)
        button.Description = name
        ' The button's item is saved first through SaveItem, with the default number 100.
        button.Item = SaveItem(concept, name)
        button.Project = concept.Projects(0)
        button.Save(True)
        Return button
    End Function

    ''' <summary>From SiteEnterRelatedObjects, picks each tier the site pages ask for and goes on to the projects.</summary>
    Friend Shared Sub PickSiteTiers(ByVal w As WizardDriver)
        ' Entry 1 is set on each of the five tier dropdowns of the related objects page.
        For Each tier In {"shiftTier", "taxTier", "taxRateTier", "discountTier", "languageSelect"}
            w.Find(Of NamedObjectDropdown)(tier).SelectedIndex = 1
        Next
        ' The strings only label the two pages being passed. On each page, the first dropdown in
        ' flpSiteTiers gets entry 0.
        For Each page In {"price tiers", "screen tiers"}
            w.Next()
            CType(w.Find(Of Control)("flpSiteTiers").Controls(0), NamedObjectDropdown).SelectedIndex = 0
        Next
        w.Next()
    End Sub

    ''' <summary>Clicks a ribbon item of a form, as a user does.</summary>
    Private Shared Sub ClickItem(ByVal owner As Form, ByVal name As String)
        ' The ribbon items are non-public instance properties of the form, looked up by name. A
        ' name that matches nothing leaves GetProperty with Nothing, and the GetValue call then
        ' throws.
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim item As Object = owner.GetType().GetProperty(name, flags).GetValue(owner)
        ' Invoking the item's non-public OnClick with empty arguments runs its click handling, as
        ' a user's click would.
        item.GetType().GetMethod("OnClick", flags).Invoke(item, {EventArgs.Empty})
    End Sub

End Class
