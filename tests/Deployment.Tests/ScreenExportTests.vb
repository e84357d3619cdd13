''' <summary>
''' The screen export of site 0. ExportScreens builds it from the object model
''' (ScreenExport.Export(site)), the screens given a screen tier group and the site a shift and a
''' tax tier, as the program's pages give them.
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
    ''' A coupon button on Burgers whose coupon has the given qualifier (none if Nothing).
    ''' </summary>
    Private Shared Function NewCoupon(c As Concept, qualifier As CouponQualifier) As Coupon
        Dim button As Button = NewButton(c, "Burger comp", Button.ButtonTypes.Coupon)
        Assert.True(c.Save(True))
        Dim coupon As Coupon = c.CreateCoupon(Coupon.CouponTypes.PercentOff)
        coupon.Name = "Burger comp"
        coupon.ButtonID = button.ID
        coupon.Project = c.Projects(0)
        If qualifier IsNot Nothing Then coupon.Qualifiers.Add(qualifier)
        Assert.True(coupon.Save(True))
        c.Screens.First().MasterScreenButtons.Add(New ScreenButton(button))
        Assert.True(c.Save(True))
        Return coupon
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

    ''' <summary>
    ''' The deployment's data set with a coupon row for screen cells whose major category is
    ''' NULL: the group of cells is exported, and the screen with it.
    ''' </summary>
    <Fact>
    Public Sub CouponRowWithNullMajorCategoryExportsItsCells()
        Dim c As Concept = NewConcept("Coupon cells", "0113")
        NewCoupon(c, Nothing)
        Dim exporter As New ScreenExport With {.Concept = c, .SiteId = c.Sites(0).ID}
        Dim coupons As DataTable = exporter.ResultSet.Tables(4)
        coupons.Rows(0)("MajorCategory") = DBNull.Value
        coupons.Rows(0)("Members") = "1"
        exporter.Export(c.Sites(0), exporter.ResultSet, False)
        Assert.Empty(exporter.Errors)
        Dim group As POSitouch.Cell.CouponGroup = exporter.SiteExports(c.Sites(0).ID).NewScreens.Single(Function(s) s.Title = "Burgers").Cells.Single().CouponGroups.Single()
        Assert.Equal("1", group.Members)
    End Sub

    ''' <summary>
    ''' A coupon whose one qualifier lists major category 1 only gets a category group for it.
    ''' </summary>
    <Fact>
    Public Sub CouponQualifierOfMajorCategoriesOnlyExportsTheirGroup()
        Dim c As Concept = NewConcept("Coupon majors", "0114")
        Dim qualifier As New CouponQualifier(1)
        qualifier.MajorCategories.Add(c.MajorCategories(0))
        NewCoupon(c, qualifier)
        Dim exporter As ScreenExport = ExportScreens(c)
        Assert.Empty(exporter.Errors)
        Dim group As POSitouch.Cell.CouponGroup = exporter.SiteExports(c.Sites(0).ID).NewScreens.Single(Function(s) s.Title = "Burgers").Cells.Single().CouponGroups.Single()
        Assert.Equal("1", group.MajorCategory)
    End Sub
End Class
