''' <summary>
''' Screens built from the object model (ScreenExport.Export(site)) for site 0 of the concept,
''' whose screens get a screen tier group and whose site a shift and a tax tier, as the
''' program's pages give them.
''' </summary>
Partial Public Class DeploymentTests

    Private Shared Function ExportScreens(c As Concept) As ScreenExport
        c.Sites(0).ShiftTier = c.ShiftTiers.Add(c.CreateShiftTier("Shifts", True))
        c.Sites(0).TaxTier = c.TaxTiers.Add(c.CreateTaxTier("Taxes", True))
        Dim tiers As ScreenTierGroup = c.ScreenTierGroups.Add(c.CreateScreenTierGroup())
        For Each screen As Screen In c.Screens
            screen.ScreenTierGroup = tiers
        Next
        Assert.True(c.Save(True))
        Dim exporter As New ScreenExport With {.Concept = c}
        exporter.Export(c.Sites(0))
        Return exporter
    End Function

    Private Shared Function NewButton(c As Concept, name As String, type As Button.ButtonTypes) As Button
        Dim button As Button = c.Buttons.Add(c.CreateButton(name))
        button.ButtonType = type
        button.Item = c.Items(101)
        button.Project = c.Projects(0)
        Return button
    End Function

    ''' <summary>
    ''' Burgers (on the menu) has a lower-price-level button to Drinks, which is on no menu and
    ''' has one that points to no screen: Drinks is exported, and no screen for the missing target.
    ''' </summary>
    <Fact>
    Public Sub ScreenReachedByLowerPriceLevelIsExportedWithoutItsButtonsMissingTarget()
        Dim c As Concept = NewConcept("Lower price level", "0112")
        Dim drinks As Screen = c.Screens.Add(c.CreateScreen("Drinks", 6))
        drinks.Project = c.Projects(0)
        Dim toDrinks As Button = NewButton(c, "To drinks", Button.ButtonTypes.Function)
        toDrinks.Properties.FunctionType = ButtonProperties.FunctionTypes.LowerPriceLevel
        Dim nowhere As Button = NewButton(c, "Nowhere", Button.ButtonTypes.Function)
        nowhere.Properties.FunctionType = ButtonProperties.FunctionTypes.LowerPriceLevel
        Assert.True(c.Save(True))
        toDrinks.Properties.AlternateScreenId = drinks.ID
        c.Screens.First().MasterScreenButtons.Add(New ScreenButton(toDrinks))
        drinks.MasterScreenButtons.Add(New ScreenButton(nowhere))
        Assert.True(c.Save(True))
        Dim exporter As ScreenExport = ExportScreens(c)
        Assert.Empty(exporter.Errors)
        Assert.Equal({"Modifiers", "Burgers", "Drinks"}, exporter.SiteExports(c.Sites(0).ID).NewScreens.Select(Function(s) s.Title))
    End Sub
End Class
