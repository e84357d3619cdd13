Partial Public Class DeploymentTests

    ''' <summary>A menu set to Fast Order exports FastFoodOrderType 2, and its other stored properties their values.</summary>
    <Fact>
    Public Sub MenuExportsItsStoredProperties()
        Dim c As Concept = NewConcept("Fast order", "0110")
        c.Menus(0).FastFoodOrderType = Menu.FastFoodOrderTypes.FastOrder
        c.Menus(0).HandHeldSendOption = Menu.HandHeldSendOptions.SendSessionEnd
        c.Menus(0).DisableTipLine = True
        c.Menus(0).KitchenVideoMenuHeaderFontColor = 5
        Assert.True(c.Menus(0).Save(True))
        Dim folder As String = TempFolder()
        Deploy(c, c.Sites(0), "DeployAll", "ExportToPath", True, "DataFolder", folder)
        Dim xml As String = IO.File.ReadAllText(IO.Path.Combine(folder, "0110", "Screens.xml"))
        For Each tag In {"<FastFoodOrderType>2<", "<DefaultHHTSendOption>2<", "<NoTipLine>Y<", "<VDUBannerForeground>5<"}
            Assert.Contains(tag, xml)
        Next
    End Sub
End Class
