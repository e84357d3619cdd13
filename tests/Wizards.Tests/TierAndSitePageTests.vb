Imports CyvoFen.MELVAVEL
Imports CyvoFen.MELVAVEL.Wizards
Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' Site pages (site list, workstations) and the rate grids of the tax rate and discount tier
''' pages, driven as a user does.
''' </summary>
Public Class TierAndSitePageTests

    ''' <summary>
    ''' A disabled site is added to a site group and to a project. Each is then opened in modify
    ''' mode and saved after two Next presses, and both must still hold their link to that site.
    ''' </summary>
    <Fact>
    Public Sub DisabledSitesStayInTheSiteGroupAndProjectSavedWithoutThem()
        Dim concept = WizardDriver.NewConcept(WizardDriver.Start("TierSiteDisabledMember"), "Member concept")
        Dim closed = ClosedSite(concept)
        Dim group = concept.CreateGroup("Downtown")
        Dim project = concept.CreateProject("Spring menu")
        ' Both owners are held as Object, so the same member calls serve the group and the
        ' project.
        For Each owner As Object In {group, project}
            owner.Description = owner.Name
            owner.Sites.Add(closed)
            owner.Save(True)
        Next

        ' Each array holds the first page's type, the key that page reads its owner from, and the
        ' owner itself.
        For Each start In {({GetType(SiteGroupEnterName), "SiteGroupRef", group}), ({GetType(ProjectEnterName), "ProjectRef", project})}
            WizardDriver.Run(start(0), New Hashtable From {{"ConceptRef", concept}, {start(1), start(2)}, {"WizardMode", WizardUtilities.WizardMode.WizardModify}},
                Sub(w)
                    w.Next()
                    w.Next()
                    w.Click("cmdSave")
                End Sub)
        Next

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Groups.Sites] WHERE SiteId = @p0", closed.ID))
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Projects.Sites] WHERE SiteId = @p0", closed.ID))
    End Sub

    <Fact>
    Public Sub SiteListLeftBackWhileItsSearchFindsNoSite()
        Dim root = WizardDriver.Start("TierSiteSearchBack")
        WizardDriver.NewSite(WizardDriver.NewConcept(root, "Site list concept"))

        WizardDriver.Run(New SiteWizardCommand("LaunchSiteWizard", root),
            Sub(w)
                w.Click("cmdManageSite")
                ' Harbour matches no saved site, so Back is pressed while the site list is empty.
                w.Type("txtSearchWords", "Harbour")
                w.Back()
                Assert.IsType(Of SiteSelectAction)(w.Page)
            End Sub)
    End Sub

    <Fact>
    Public Sub WorkstationAddedThisVisitIsRemovedFromItsRowMenu()
        Dim concept = WizardDriver.NewConcept(WizardDriver.Start("TierSiteWorkstation"), "Workstation concept")
        Dim site = WizardDriver.NewSite(concept)
        ' The workstation is added only to the site's list in memory, and the final wait checks
        ' that same list.
        site.Workstations.Add(concept.CreateWorkstation(site.ID, "Kiosk"))

        WizardDriver.Run(GetType(SiteManageWorkstations), New Hashtable From {{"ConceptRef", concept}, {"SiteRef", site}, {"WizardMode", WizardUtilities.WizardMode.WizardModify}},
            Sub(w)
                Dim grid = w.Find(Of DataGridView)("dgvSearchResults")
                WizardDriver.MouseClick(grid, grid.GetCellDisplayRectangle(grid.Columns("HostName").Index, 0, False), True)
                ' The row's menu is the page's own, shown at the pointer; its one item is picked by key.
                Dim menu = CType(w.Page.GetType().GetField("m_ItemMenu", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(w.Page), ContextMenuStrip)
                ' Keys are sent only once the page's own menu is visible.
                WizardDriver.WaitFor(Function() menu.Visible)
                WizardDriver.Key(menu, Keys.Down)
                WizardDriver.Key(menu, Keys.Enter)
                ' The wait ends only when the site's list is empty, which shows that the menu item
                ' removed the Kiosk workstation.
                WizardDriver.WaitFor(Function() site.Workstations.Count = 0)
            End Sub)
    End Sub

    <Fact>
    Public Sub TaxRatePageKeepsItsAddRowWhenARateIsEditedAtThreeRates()
        ' With rates 1, 2 and 3, rows 0 to 2 hold the rates, so the add row starts at index 3.
        Dim tier = RateTier("TierSiteThreeRates", 1, 2, 3)

        RunRatePage(tier,
            Sub(w)
                w.Edit("dgvTaxRate", 0, 3, "State sales tax")
                ' A NewRowIndex of 3 after the edit means no row was added or lost, and the add
                ' row is still last.
                Assert.Equal(3, w.Find(Of DataGridView)("dgvTaxRate").NewRowIndex)
            End Sub)
    End Sub

    <Fact>
    Public Sub TaxRateAddedAfterAReusedNumberGetsAFreeNumber()
        ' The rates are added in the order 2 then 1, so their list order differs from their number
        ' order.
        Dim tier = RateTier("TierSiteRateNumber", 2, 1)

        RunRatePage(tier, Sub(w) w.AddRow("dgvTaxRate", 1, "City"))

        ' The existing rates keep their order and their numbers 2 and 1, and the rate added as
        ' City must get 3.
        Assert.Equal({2, 1, 3}, tier.TaxRates.Select(Function(rate) rate.TaxRateNumber))
    End Sub

    <Fact>
    Public Sub DiscountLevelPageKeepsItsAddRowWhenALevelIsRenamedAtFourteenLevels()
        Dim concept = WizardDriver.NewConcept(WizardDriver.Start("TierSiteDiscountLevels"), "Discount concept")
        Dim tier = concept.CreateDiscountTier("Staff")
        ' Fourteen levels numbered 1 to 14 are added, so the add row sits at index 14 before the
        ' rename.
        For number = 1 To 14
            tier.DiscountLevels.Add(New DiscountLevel("Level " & number, number))
        Next

        WizardDriver.Run(GetType(DiscountTierEnterDiscountLevels), New Hashtable From {{"ConceptRef", concept}, {"DiscountTierRef", tier}, {"WizardMode", WizardUtilities.WizardMode.WizardModify}},
            Sub(w)
                w.Edit("dgvDiscountType", 0, 1, "Employee")
                ' The add row must still be at index 14 after row 0 is renamed to Employee.
                Assert.Equal(14, w.Find(Of DataGridView)("dgvDiscountType").NewRowIndex)
            End Sub)
    End Sub

    <Fact>
    Public Sub TaxRateSubscriptionsGoOnWhileADisabledSiteHasNoTier()
        Dim concept = WizardDriver.NewConcept(WizardDriver.Start("TierSiteRateSubscription"), "Subscription concept")
        Dim rates = concept.CreateTaxRateTier("Rates", True)
        rates.Description = "Rates"
        rates.Save(True)
        Dim site = WizardDriver.NewSite(concept)
        ' The open site is linked to the saved tier, while the closed site made below has no tax
        ' rate tier at all.
        site.TaxRateTierID = rates.ID
        site.Save(True)
        ClosedSite(concept)
        ' The tiers are read again after the site changes, before the page opens with only the
        ' concept in its Hashtable.
        concept.LoadTaxRateTiers(False)

        WizardDriver.Run(GetType(TaxRateTierSelectSiteSubscription), New Hashtable From {{"ConceptRef", concept}},
            Sub(w)
                ' A single Next must reach the save page even though the disabled site has no
                ' tier.
                w.Next()
                Assert.IsType(Of TaxRateTierSelectSiteSubscriptionSaveExit)(w.Page)
            End Sub)
    End Sub

    ''' <summary>Saves a disabled site, number 2, with no tiers; the concept's sites are read again.</summary>
    Private Shared Function ClosedSite(ByVal concept As Concept) As Site
        Dim closed = concept.CreateSite("Closed corner", "2")
        ' Disabled is set before the only Save, so the site is never stored as enabled.
        closed.Disabled = True
        closed.Save(True)
        concept.LoadSites(False)
        Return closed
    End Function

    ''' <summary>An unsaved tax rate tier of a new concept with a rate for each number, in the order given.</summary>
    Private Shared Function RateTier(ByVal database As String, ByVal ParamArray numbers() As Integer) As TaxRateTier
        Dim tier = WizardDriver.NewConcept(WizardDriver.Start(database), "Tax rate concept").CreateTaxRateTier("County")
        For Each number In numbers
            ' Every rate has a value of 1 and a description equal to its name, and the rates are
            ' listed in the order of the numbers passed in.
            tier.TaxRates.Add(New TaxRate("Rate " & number, number) With {.TaxRateValue = 1D, .Description = "Rate " & number})
        Next
        Return tier
    End Function

    Private Shared Sub RunRatePage(ByVal tier As TaxRateTier, ByVal steps As Action(Of WizardDriver))
        ' Only the tier and the modify mode are passed, with no ConceptRef, unlike the other pages
        ' opened in this file.
        WizardDriver.Run(GetType(TaxRateTierEnterTaxRate), New Hashtable From {{"TaxRateTierRef", tier}, {"WizardMode", WizardUtilities.WizardMode.WizardModify}}, steps)
    End Sub

End Class
