Imports System.Data.SqlClient

''' <summary>
''' One database for the class.
''' </summary>
Public Class DataFixture
    Public Sub New()
        Security.Connection = New Connection(TestDatabase.Create("DataTests"))
    End Sub
End Class

Public Class DataTests
    Implements IClassFixture(Of DataFixture)

    ''' <summary>
    ''' Each test starts signed in as the first account the database scripts create.
    ''' </summary>
    Public Sub New(fixture As DataFixture)
        Assert.True(Security.Login("admin", "admin"))
    End Sub

    Private Shared Function Count(table As String, column As String, id As Guid) As Integer
        Return CInt(Security.Connection.ExecuteScalar("SELECT COUNT(*) FROM [" & table & "] WHERE " & column & " = @Id", New SqlParameter("@Id", id)))
    End Function

    ''' <summary>
    ''' A concept with categories, a price tier, an item with a price and a site is saved, read
    ''' back through a new Concept, and deleted with all its children, tax rate tiers and screen
    ''' buttons too.
    ''' </summary>
    <Fact>
    Public Sub ConceptRoundTrip()
        Dim c As New Concept("Round trip")
        c.Description = "Downtown menu"
        Dim major As MajorCategory = c.MajorCategories.Add(c.CreateMajorCategory("Food", 1, 0, 0))
        Dim minor As MinorCategory = major.MinorCategories.Add(major.CreateMinorCategory("Burgers", 3, 0, 0))
        Dim group As PriceTierGroup = c.PriceTierGroups.Add(c.CreatePriceTierGroup("Prices"))
        Dim tier As PriceTier = group.AppendPriceTier("Regular")
        c.AppendSite("Main Street", "7")
        Assert.True(c.Save(True))
        Concept.LoadConcepts()

        Dim item As Item = c.CreateItem("Cheeseburger")
        item.Name = "Cheeseburger"
        item.Number = 101
        item.MajorCategoryID = major.ID
        item.MinorCategoryID = minor.ID
        item.PriceTierGroupId = group.ID
        item.Prices.Add(New Price(1, 4.75D, tier.ID))
        c.Items.Add(item)
        Assert.True(c.Save(True))
        Assert.True(c.CreateTaxRateTier("Sales tax", True).Save(True))
        Dim button As Button = c.Buttons.Add(c.CreateButton("Cheeseburger"))
        button.Item = item
        Dim screen As Screen = c.Screens.Add(c.CreateScreen("Lunch", 1))
        screen.MasterScreenButtons.Add(New ScreenButton(button))
        Assert.True(c.Save(True))

        Dim back As New Concept(c.ID)
        Assert.True(back.Load(True))
        Assert.Equal("Round trip", back.Name)
        Assert.Equal("Downtown menu", back.Description)
        Assert.Equal("admin", back.CreatedBy)
        Assert.Equal("Burgers", back.MajorCategories("Food").MinorCategories(0).Name)
        Assert.Equal(3, back.MajorCategories("Food").MinorCategories(0).Number)
        Dim itemBack As Item = back.Items(101)
        Assert.Equal("Cheeseburger", itemBack.Name)
        Assert.Equal("Burgers", itemBack.MinorCategoryName)
        Assert.Equal(4.75D, itemBack.Prices(0).Price)
        Assert.Equal(tier.ID, itemBack.Prices(0).PriceTierID)
        Assert.Equal("7", back.Sites("Main Street").SiteNumber)
        Assert.Equal("Regular", back.PriceTierGroups("Prices").PriceTiers(0).Name)

        Assert.True(back.Delete(True))
        Assert.Equal(0, Count("MELVAVEL.Concepts", "ConceptId", c.ID))
        Assert.Equal(0, Count("MELVAVEL.Items", "ConceptId", c.ID))
        Assert.Equal(0, Count("MELVAVEL.Items.Prices", "ItemId", item.ID))
        Assert.Equal(0, Count("MELVAVEL.MinorCategories", "MajorCategoryId", major.ID))
        Assert.Equal(0, Count("MELVAVEL.PriceTiers", "PriceTierGroupId", group.ID))
        Assert.Equal(0, Count("MELVAVEL.Sites", "ConceptId", c.ID))
        Assert.Equal(0, Count("MELVAVEL.TaxRateTiers", "ConceptId", c.ID))
        Assert.Equal(0, Count("MELVAVEL.Screens.Layouts", "ScreenId", screen.ID))
    End Sub

    ''' <summary>
    ''' VerifyAndSave refuses a number another item of the concept holds and saves nothing.
    ''' </summary>
    <Fact>
    Public Sub VerifyAndSaveRefusesTakenNumber()
        Dim c As New Concept("Numbers")
        Dim major As MajorCategory = c.MajorCategories.Add(c.CreateMajorCategory("Drinks", 2, 0, 0))
        Dim minor As MinorCategory = major.MinorCategories.Add(major.CreateMinorCategory("Soda", 1, 0, 0))
        Assert.True(c.Save(True))
        Concept.LoadConcepts()
        Dim first As Item = c.CreateItem("Cola")
        first.Name = "Cola"
        first.MajorCategoryID = major.ID
        first.MinorCategoryID = minor.ID
        first.Number = 5
        Assert.Equal(0, first.VerifyAndSave(5))

        Dim second As Item = c.CreateItem("Lemonade")
        second.Name = "Lemonade"
        second.MajorCategoryID = major.ID
        second.MinorCategoryID = minor.ID
        second.Number = 6
        Assert.Equal(1, second.VerifyAndSave(5))
        Assert.Equal(Guid.Empty, second.ID)
        Assert.Equal(0, second.VerifyAndSave(6))
        Assert.Equal(2, Count("MELVAVEL.Items", "ConceptId", c.ID))
        c.Delete(True)
    End Sub

    ''' <summary>
    ''' A new item whose minor category alone has a number range takes its number from that range.
    ''' </summary>
    <Fact>
    Public Sub NewItemNumberFromMinorRangeWhenMajorHasNone()
        Dim c As New Concept("Minor range")
        Dim major As MajorCategory = c.MajorCategories.Add(c.CreateMajorCategory("Food", 1, 0, 0))
        Dim minor As MinorCategory = major.MinorCategories.Add(major.CreateMinorCategory("Pizza", 1, 200, 299))
        Assert.True(c.Save(True))
        Concept.LoadConcepts()
        Dim item As Item = c.CreateItem("Margherita")
        item.Name = "Margherita"
        item.MajorCategoryID = major.ID
        item.MinorCategoryID = minor.ID
        Assert.True(item.Save(True))
        Assert.Equal(200, item.Number)
        Assert.Equal(1, item.IsNumberAvailable(200))
        c.Delete(True)
    End Sub

    ''' <summary>
    ''' A site's prep time override stays when the item is saved again by a caller that never
    ''' read the overrides, and goes with the item when it is deleted.
    ''' </summary>
    <Fact>
    Public Sub ItemPrepTimeOverridesKeptOnSaveAndDeleted()
        Dim c As New Concept("Prep times")
        Dim major As MajorCategory = c.MajorCategories.Add(c.CreateMajorCategory("Food", 1, 0, 0))
        Dim minor As MinorCategory = major.MinorCategories.Add(major.CreateMinorCategory("Grill", 1, 0, 0))
        Dim site As Site = c.AppendSite("Main Street", "7")
        Assert.True(c.Save(True))
        Concept.LoadConcepts()
        Dim item As Item = c.CreateItem("Steak")
        item.Name = "Steak"
        item.Number = 7
        item.MajorCategoryID = major.ID
        item.MinorCategoryID = minor.ID
        item.PrepMinutesOverrides.Add(New ItemPrepTimeOverride With {.SiteId = site.ID, .PrepMinutes = 12})
        Assert.True(item.Save(True))

        Dim again As New Item(item.ID)
        Assert.True(again.Load(True))
        again.Description = "Rib eye"
        Assert.True(again.Save(True))
        Assert.Equal(1, Count("MELVAVEL.Items.Overrides.PrepTimes", "ItemId", item.ID))
        Assert.True(again.Delete(True))
        Assert.Equal(0, Count("MELVAVEL.Items.Overrides.PrepTimes", "ItemId", item.ID))
        c.Delete(True)
    End Sub

    ''' <summary>
    ''' A button's modifier keeps the group buttons chosen for it when the button is read back
    ''' and saved again by a caller that never read those choices.
    ''' </summary>
    <Fact>
    Public Sub ModifierChoicesKeptWhenButtonSavedAgain()
        Dim c As New Concept("Modifier choices")
        Dim burger As Button = c.Buttons.Add(c.CreateButton("Burger"))
        Dim cheese As Button = c.Buttons.Add(c.CreateButton("Cheese"))
        Dim group As ModifierGroup = c.ModifierGroups.Add(c.CreateModifierGroup("Toppings"))
        Assert.True(c.Save(True))
        Dim topping As ModifierGroupButton = group.Modifiers.Add(New ModifierGroupButton(group))
        topping.ButtonId = cheese.ID
        Assert.True(group.Save(True))
        Dim choice As Modifier = burger.Modifiers.Add(New Modifier)
        choice.ModifierGroupId = group.ID
        choice.ModifierGroupButtons.Add(topping)
        Assert.True(burger.Save(True))
        Assert.Equal(1, Count("MELVAVEL.Buttons.Modifiers.Buttons", "ButtonId", burger.ID))

        Dim again As New Button(burger.ID)
        Assert.True(again.Load())
        again.Name = "Double burger"
        Assert.True(again.Save(True))
        Assert.Equal(1, Count("MELVAVEL.Buttons.Modifiers.Buttons", "ButtonId", burger.ID))
        c.Delete(True)
    End Sub

    ''' <summary>
    ''' Default prices made for an item that has none in the tier are saved with the tier.
    ''' </summary>
    <Fact>
    Public Sub PriceTierDefaultPricesSaved()
        Dim c As New Concept("Default prices")
        Dim major As MajorCategory = c.MajorCategories.Add(c.CreateMajorCategory("Food", 1, 0, 0))
        Dim minor As MinorCategory = major.MinorCategories.Add(major.CreateMinorCategory("Sides", 1, 0, 0))
        Dim group As PriceTierGroup = c.PriceTierGroups.Add(c.CreatePriceTierGroup("Prices"))
        Dim tier As PriceTier = group.AppendPriceTier("Regular")
        Assert.True(c.Save(True))
        Concept.LoadConcepts()
        Dim item As Item = c.CreateItem("Fries")
        item.Name = "Fries"
        item.Number = 12
        item.MajorCategoryID = major.ID
        item.MinorCategoryID = minor.ID
        item.PriceTierGroupId = group.ID
        Assert.True(item.Save(True))

        Dim items As New ItemList(Of Item)
        items.Add(item)
        Dim levels As New NamedTimestampedObjectList(Of PriceLevel)
        levels.Add(New PriceLevel With {.PriceNumber = 1})
        tier.CreateDefaultsForItems(items, levels, 2.5D)
        Assert.True(tier.Save(True))
        Assert.Equal(1, Count("MELVAVEL.Items.Prices", "ItemId", item.ID))
        Assert.Equal(2.5D, New PriceTier(tier.ID).GetItemPrice(item.ID, 1))
        c.Delete(True)
    End Sub

    ''' <summary>
    ''' A menu in two projects stays in the first when the second saves its menus again.
    ''' </summary>
    <Fact>
    Public Sub SharedMenuKeptInOtherProjectOnSave()
        Dim c As New Concept("Shared menus")
        Dim lunch As Menu = c.Menus.Add(c.CreateMenu("Lunch"))
        lunch.Number = 1
        Dim first As Project = c.Projects.Add(c.CreateProject("First"))
        Dim second As Project = c.Projects.Add(c.CreateProject("Second"))
        Assert.True(c.Save(True))
        first.Menus.Add(lunch)
        Assert.True(first.Save(True))
        second.Menus.Add(lunch)
        Assert.True(second.Save(True))
        Assert.True(second.Save(True))
        Assert.Equal(2, Count("MELVAVEL.Projects.Items", "ObjectId", lunch.ID))
        Assert.Equal("Lunch", New Project(first.ID).Menus(0).Name)
        c.Delete(True)
    End Sub

    ''' <summary>
    ''' Signing in is refused for a wrong password and for a disabled account; a user without
    ''' roles has no rights, and a global-admin role has them all; settings are kept.
    ''' </summary>
    <Fact>
    Public Sub SignInAndRights()
        Dim tag As String = Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim clerk As New User("clerk" & tag)
        clerk.Password = "pw"
        Assert.True(clerk.Save())
        Dim blocked As New User("blocked" & tag)
        blocked.Password = "secret"
        blocked.Disabled = True
        Assert.True(blocked.Save())

        Assert.False(Security.Login("admin", "wrong"))
        Assert.False(Security.CurrentUser.ValidUser)
        Assert.False(Security.Login("blocked" & tag, "secret"))
        Assert.True(Security.CurrentUser.Disabled)
        Assert.True(Security.Login("clerk" & tag, "pw"))
        Assert.False(Security.CurrentUser.HasRight("ViewRoles"))
        Security.CurrentUser.Settings("ExportPath") = "/tmp/export"
        Security.CurrentUser.SaveUserSettings()
        Assert.Equal("/tmp/export", New User(clerk.ID).Settings("ExportPath"))
        Assert.True(Security.Login("admin", "admin"))
        Assert.True(Security.CurrentUser.HasRight("ViewRoles"))
    End Sub

    ''' <summary>
    ''' A save that skips the modifiers (as the multiple-change pages ask) skips them once: the
    ''' button's next save stores the modifier added since.
    ''' </summary>
    <Fact>
    Public Sub ButtonModifiersSavedAfterASaveThatSkippedThem()
        Dim c As New Concept("Modifier flag")
        Assert.True(c.Save(True))
        Dim group As ModifierGroup = c.ModifierGroups.Add(c.CreateModifierGroup("Toppings", 5))
        Assert.True(group.Save(True))
        Dim button As Button = c.Buttons.Add(c.CreateButton("Burger"))
        Assert.True(button.Save(True))

        button.NotProcessModifierFlag = True
        Assert.True(button.Save(True))
        button.Modifiers.Add(New Modifier With {.ModifierGroupId = group.ID, .SequenceNumber = 1})
        Assert.True(button.Save(True))
        Assert.Equal(1, Count("MELVAVEL.Buttons.Modifiers", "ButtonId", button.ID))
        c.Delete(True)
    End Sub

    ''' <summary>
    ''' A copied concept keeps the colours of its colour map when saved.
    ''' </summary>
    <Fact>
    Public Sub CopiedConceptKeepsColorMapColors()
        Dim c As New Concept("Colours")
        Dim red As ColorMap = c.Colors.Add(c.CreateColorMap(1, 5))
        red.Color = Drawing.Color.Red
        Assert.True(c.Save(True))

        Dim copy As New Concept(c)
        copy.Name = "Colours copy"
        Assert.True(copy.Save(True))
        Dim back As New Concept(copy.ID)
        Assert.True(back.Load(True))
        Assert.Equal(Drawing.Color.Red.ToArgb(), back.Colors(0).ARGB)
        copy.Delete(True)
        c.Delete(True)
    End Sub

    ''' <summary>
    ''' A copied comp keeps the source's dates, discount level and reporting settings when saved.
    ''' </summary>
    <Fact>
    Public Sub CopiedCouponKeepsDatesAndReporting()
        Dim c As New Concept("Comp copy")
        Assert.True(c.Save(True))
        Dim source As Coupon = c.CreateCoupon()
        source.Name = "Lunch comp"
        source.StartDate = New Date(2024, 3, 1)
        source.EndDate = New Date(2024, 9, 30)
        source.DiscountLevelNumber = 3
        source.ReportAsDiscount = True
        source.ShowMemo = True
        Assert.True(source.Save(True))

        Dim copy As Coupon = c.CreateCoupon(source)
        Assert.True(copy.Save(True))
        Dim back As New Coupon(copy.ID)
        Assert.True(back.Load(False))
        Assert.Equal(New Date(2024, 3, 1), back.StartDate)
        Assert.Equal(New Date(2024, 9, 30), back.EndDate)
        Assert.Equal(3, back.DiscountLevelNumber)
        Assert.True(back.ReportAsDiscount)
        Assert.True(back.ShowMemo)
        c.Delete(True)
    End Sub

End Class
