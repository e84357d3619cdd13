Imports System.Data.SqlClient

Partial Public Class DataTests

    ''' <summary>
    ''' A new item, not yet saved, filed under a major and a minor category of a new saved concept.
    ''' </summary>
    Private Shared Function NewFiledItem(conceptName As String, itemName As String, number As Integer) As Item
        Dim c As New Concept(conceptName)
        Dim major As MajorCategory = c.MajorCategories.Add(c.CreateMajorCategory("Food", 1, 0, 0))
        Dim minor As MinorCategory = major.MinorCategories.Add(major.CreateMinorCategory("Kitchen", 1, 0, 0))
        Assert.True(c.Save(True))
        Concept.LoadConcepts()
        Dim item As Item = c.CreateItem(itemName)
        item.Name = itemName
        item.Number = number
        item.MajorCategoryID = major.ID
        item.MinorCategoryID = minor.ID
        Return item
    End Function

    ''' <summary>
    ''' Two copies of a tagged item, saved one after the other as the copy wizard's Save and add
    ''' new does, each keep the source's tag.
    ''' </summary>
    <Fact>
    Public Sub CopiesSavedInTurnEachKeepTheSourceTag()
        Dim source As Item = NewFiledItem("Tag copies", "Garden salad", 40)
        Dim c As Concept = source.Concept
        Dim diet As ItemTagType = c.ItemTagTypes.Add(c.CreateItemTagType("Diet", 1))
        Assert.True(diet.Save(True))
        Dim vegan As ItemTag = diet.CreateItemTag("Vegan", 1)
        Assert.True(vegan.Save(True))
        Assert.True(source.Save(True))
        c.ItemTagItems.Add(New ItemTagItem With {.ItemTagID = vegan.ID, .ItemID = source.ID})
        source.SaveItemTagItems()

        Dim first As Item = c.CreateItem(source)
        Assert.True(first.Save(True))
        Dim second As Item = c.CreateItem(source)
        Assert.True(second.Save(True))
        Assert.Equal(1, Count("MELVAVEL.ItemTag.Items", "ItemId", first.ID))
        Assert.Equal(1, Count("MELVAVEL.ItemTag.Items", "ItemId", second.ID))
        c.Delete(True)
    End Sub

    ''' <summary>
    ''' An item read back by its ID gives its global item's name and description, loading the
    ''' global item on the first read.
    ''' </summary>
    <Fact>
    Public Sub GlobalItemNameReadOnAnItemReadBack()
        Dim item As Item = NewFiledItem("Global names", "Cheeseburger", 8)
        item.GlobalItemName = "Cheeseburger"
        item.GlobalItemDescription = "Quarter pound"
        item.SaveGlobalItem()
        Assert.True(item.Save(True))

        Dim again As New Item(item.ID)
        Assert.True(again.Load())
        Assert.Equal("Cheeseburger", again.GlobalItemName)
        Assert.Equal("Quarter pound", again.GlobalItemDescription)
        item.Concept.Delete(True)
    End Sub

    ''' <summary>
    ''' A tier mapped to itself keeps its prices when the item's tiers are remapped, and another
    ''' tier mapped to it takes the same prices.
    ''' </summary>
    <Fact>
    Public Sub TierMappedToItselfKeepsItsPrices()
        Dim c As New Concept("Tier mapping")
        Dim group As PriceTierGroup = c.PriceTierGroups.Add(c.CreatePriceTierGroup("Prices"))
        Dim regular As PriceTier = group.AppendPriceTier("Regular")
        Dim late As PriceTier = group.AppendPriceTier("Late night")
        Assert.True(c.Save(True))
        Concept.LoadConcepts()
        Dim item As Item = c.CreateItem("Fries")
        item.PriceTierGroupId = group.ID
        item.Prices.Add(New Price(1, 2.5D, regular.ID))
        item.Prices.Add(New Price(1, 3D, late.ID))

        item.SetPriceTierGroup(group, New Dictionary(Of PriceTier, PriceTier) From {{regular, regular}, {late, regular}})
        Assert.Equal(2.5D, item.Prices.Single(Function(p) p.PriceTierID = regular.ID).Price)
        Assert.Equal(2.5D, item.Prices.Single(Function(p) p.PriceTierID = late.ID).Price)
        c.Delete(True)
    End Sub

    ''' <summary>
    ''' Saving a stored item tax override again stores its changed Override flag.
    ''' </summary>
    <Fact>
    Public Sub ItemOverrideTaxSavedAgainKeepsOverride()
        Dim tax As New ItemOverrideTax(Guid.NewGuid(), Guid.NewGuid(), 1, False, True)
        Assert.True(tax.Save(True))
        tax.Override = True
        Assert.True(tax.Save(True))
        Assert.True(CBool(Security.Connection.ExecuteScalar("SELECT [Override] FROM [MELVAVEL.TaxTier.Item.Override.Tax] WHERE ItemId = @Id", New SqlParameter("@Id", tax.ItemID))))
    End Sub

End Class
