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
End Class
