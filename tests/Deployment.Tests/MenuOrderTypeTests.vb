Partial Public Class DeploymentTests

    ''' <summary>A menu set to Fast Order exports FastFoodOrderType 2.</summary>
    <Fact>
    Public Sub FastOrderMenuExportsItsOrderType()
        Dim c As Concept = NewConcept("Fast order", "0110")
        c.Menus(0).FastFoodOrderType = Menu.FastFoodOrderTypes.FastOrder
        Assert.True(c.Menus(0).Save(True))
        Dim folder As String = TempFolder()
        Deploy(c, c.Sites(0), "DeployAll", "ExportToPath", True, "DataFolder", folder)
        Assert.Contains("<FastFoodOrderType>2</FastFoodOrderType>", IO.File.ReadAllText(IO.Path.Combine(folder, "0110", "Screens.xml")))
    End Sub
End Class
