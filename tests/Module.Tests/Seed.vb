Imports TorreTo.Data.Authentication

''' <summary>
''' A fresh database with two concepts: "Alpha" (a project with one item, button, comp, price tier
''' and item tag) and "Beta" (empty); signs in as the seeded admin.
''' </summary>
Public Class Seed
    Public Shared Alpha As Concept, Item As Item, Project As Project, Minor As MinorCategory, Tier As PriceTier, TagType As ItemTagType, Tag As ItemTag

    Public Shared Sub Create()
        Security.Connection = New TorreTo.Data.Connectivity.Connection(TestDatabase.Create("Module" & Date.Now.Ticks))
        Assert.True(Security.Login("admin", "admin"))

        Alpha = New Concept("Alpha")
        Alpha.EnableItemPriceImportExport = True
        Alpha.CreateDefaultPriceLevels()
        Dim major As MajorCategory = Alpha.CreateMajorCategory("Food", 1, 1, 999)
        Minor = major.CreateMinorCategory("Burgers", 1, 1, 999)
        major.MinorCategories.Add(Minor)
        Alpha.MajorCategories.Add(major)
        Alpha.Save(True)
        major.Save(True)
        Dim reason As New ItemPriceChangeReason With {.ReasonId = Guid.NewGuid(), .ConceptId = Alpha.ID, .Reason = "Cost change"}
        reason.Save()
        Dim beta As New Concept("Beta")
        beta.Save(True)

        Project = Alpha.CreateProject("Lunch")
        Project.Save(True)

        Item = Alpha.CreateItem("Burger")
        Item.Name = "Burger"
        Item.Number = 101
        Item.MajorCategoryID = major.ID
        Item.MinorCategoryID = Minor.ID
        Item.Project = Project
        Item.Prices.Add(New Price(1, 5.5D))
        Item.Save(True)

        Dim button As DataObjects.Button = Alpha.CreateButton("Burger Button")
        button.ItemID = Item.ID
        button.Project = Project
        button.Save(True)
        Dim comp As Coupon = Alpha.CreateCoupon()
        comp.Name = "Half Off"
        comp.ButtonID = button.ID
        comp.Project = Project
        comp.Save(True)

        Dim group As PriceTierGroup = Alpha.CreatePriceTierGroup("Regions")
        Tier = group.CreatePriceTier("North")
        group.PriceTiers.Add(Tier)
        Alpha.PriceTierGroups.Add(group)
        group.Save(True)
        Item.PriceTierGroupId = group.ID
        Item.Prices.Add(New Price(1, 6D, Tier.ID))
        Item.Save(True)

        TagType = Alpha.CreateItemTagType("Diet", 1)
        Tag = New ItemTag("Vegan", 1)
        TagType.ItemTags.Add(Tag)
        Alpha.ItemTagTypes.Add(TagType)
        TagType.Save(True)
        Alpha.DirtyItemTagItems.Add(New ItemTagItem With {.ItemID = Item.ID, .ItemTagID = Tag.ID})
        Alpha.SaveItemTagItems()
    End Sub
End Class
