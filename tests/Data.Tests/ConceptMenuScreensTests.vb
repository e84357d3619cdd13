Partial Public Class DataTests

    ''' <summary>
    ''' A new menu on new screens, all saved by one Concept.Save, links both screens.
    ''' </summary>
    <Fact>
    Public Sub NewMenuKeepsItsNewScreensInOneSave()
        Dim c As New Concept("Menu screens")
        Dim burgers As Screen = c.Screens.Add(c.CreateScreen("Burgers", 1))
        Dim drinks As Screen = c.Screens.Add(c.CreateScreen("Drinks", 2))
        Dim lunch As Menu = c.Menus.Add(c.CreateMenu("Lunch"))
        lunch.Number = 1
        lunch.Screens.Add(burgers)
        lunch.Screens.Add(drinks)
        Assert.True(c.Save(True))
        Assert.Equal(1, Count("MELVAVEL.Menus.Screens", "ScreenId", burgers.ID))
        Assert.Equal(1, Count("MELVAVEL.Menus.Screens", "ScreenId", drinks.ID))
    End Sub

    ''' <summary>
    ''' A placement with no button properties attached is saved all the same.
    ''' </summary>
    <Fact>
    Public Sub ScreenButtonWithoutPropertiesSaved()
        Dim c As New Concept("Bare placement")
        Dim lunch As Screen = c.Screens.Add(c.CreateScreen("Lunch", 1))
        Assert.True(c.Save(True))
        Dim placed As New ScreenButton With {.Name = "Empty cell", .ScreenID = lunch.ID}
        Assert.True(placed.Save(True))
        Assert.Equal(1, Count("MELVAVEL.Screens.Layouts", "ScreenId", lunch.ID))
        c.Delete(True)
    End Sub
End Class
