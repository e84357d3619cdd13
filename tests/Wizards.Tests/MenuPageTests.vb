Imports CyvoFen.MELVAVEL.Wizards
Imports DataMenu = Cyvofen.MELVAVEL.DataObjects.Menu

Public Class MenuPageTests

    ''' <summary>Managing a menu, the order type and hand-held send option pages show the stored values, and Next keeps them.</summary>
    <Fact>
    Public Sub MenuPagesKeepTheStoredOrderTypeAndSendOption()
        Dim root = WizardDriver.Start("WizardsMenuPages")
        Dim concept = WizardDriver.NewConcept(root, "Menu pages")
        Dim m As DataMenu = concept.CreateMenu("Drive thru")
        m.FastFoodOrderType = DataMenu.FastFoodOrderTypes.FastOrder
        m.HandHeldSendOption = DataMenu.HandHeldSendOptions.SendSessionEnd
        For Each page In {GetType(MenuEnterFastOrderMiscTableProperties), GetType(MenuEnterAdvancedProperties3)}
            WizardDriver.Run(page, New Hashtable From {{"MenuRef", m}, {"ConceptRef", concept}}, Sub(w) w.Next())
        Next
        Assert.Equal(DataMenu.FastFoodOrderTypes.FastOrder, m.FastFoodOrderType)
        Assert.Equal(DataMenu.HandHeldSendOptions.SendSessionEnd, m.HandHeldSendOption)
    End Sub

    ''' <summary>Adding a menu in a concept whose only cost center is turned off, the cost center page opens, and Next asks for a fast order cost center.</summary>
    <Fact>
    Public Sub CostCenterPageOpensWithNoActiveCostCenter()
        Dim root = WizardDriver.Start("WizardsMenuCostCenters")
        Dim concept = WizardDriver.NewConcept(root, "No cost center")
        For Each c As Cyvofen.MELVAVEL.DataObjects.CostCenter In concept.CostCenters : c.Disabled = True : Next
        Dim m As DataMenu = concept.CreateMenu("Lunch")
        WizardDriver.Run(GetType(MenuSelectCostCenter), New Hashtable From {{"MenuRef", m}, {"ConceptRef", concept}, {"WizardMode", WizardUtilities.WizardMode.WizardAdd}},
            Sub(w)
                w.Next()
                Assert.IsType(Of MenuSelectCostCenter)(w.Page)
                Assert.Contains("Fast order cost center", w.Find(Of Label)("lblErrorMessage").Text)
            End Sub)
    End Sub

    ''' <summary>Adding a menu, Next with no screen ticked goes on to the fast order page; back on the screen page with a screen ticked (double-clicked, then another row clicked), Next goes on to sorting the screens.</summary>
    <Fact>
    Public Sub ScreenPageGoesToSortingOnceAScreenIsTicked()
        Dim root = WizardDriver.Start("WizardsMenuScreens")
        Dim concept = WizardDriver.NewConcept(root, "Menu screens")
        MoreFamilyTests.SaveTiers(concept)
        For Each name As String In {"Lunch", "Sides"}
            Dim screen = concept.CreateScreen(name, If(name = "Lunch", 1, 2))
            screen.ScreenTierGroup = concept.ScreenTierGroups(0)
            screen.Project = concept.Projects(0)
            screen.Save(True)
        Next
        Dim m As DataMenu = concept.CreateMenu("Dinner")
        WizardDriver.Run(GetType(MenuSelectScreen), New Hashtable From {{"MenuRef", m}, {"ConceptRef", concept}, {"WizardMode", WizardUtilities.WizardMode.WizardAdd}},
            Sub(w)
                w.Next()
                Assert.IsType(Of MenuEnterFastOrderMiscTableProperties)(w.Page)
                w.Back()
                Dim grid = w.Find(Of DataGridView)("dgvScreens")
                w.DoubleClick("dgvScreens", 0)
                WizardDriver.MouseClick(grid, grid.GetCellDisplayRectangle(grid.Columns("ScreenName").Index, 1, False))
                w.Next()
                Assert.IsType(Of MenuSortScreens)(w.Page)
            End Sub)
    End Sub
    ''' <summary>Copying a menu that has no taxes or tax codes saves the copy and closes the wizard.</summary>
    <Fact>
    Public Sub MenuWizardCopiesAMenuWithoutTaxes()
        Dim root = WizardDriver.Start("WizardsMenuCopy")
        Dim concept = WizardDriver.NewConcept(root, "Menu copy")
        Dim m As DataMenu = concept.CreateMenu("Dinner")
        m.Number = 5
        m.Save(True)
        Dim copy As DataMenu = concept.CreateMenu(m)
        copy.Name = "Supper"
        copy.Number = 6
        WizardDriver.Run(GetType(MenuSaveExit), New Hashtable From {{"MenuRef", copy}, {"ConceptRef", concept}, {"WizardMode", WizardUtilities.WizardMode.WizardCopy}},
            Sub(w)
                w.Click("cmdSaveMenu")
                Assert.Equal(DialogResult.OK, w.Wizard.DialogResult)
            End Sub)
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Menus] WHERE MenuName = @p0", "Supper"))
    End Sub

End Class
