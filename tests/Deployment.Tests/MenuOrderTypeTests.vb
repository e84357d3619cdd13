Partial Public Class DeploymentTests

    ''' <summary>A menu set to Fast Order exports FastFoodOrderType 2, and its other stored properties their values.</summary>
    <Fact>
    Public Sub MenuExportsItsStoredProperties()
        Dim c As Concept = NewConcept("Fast order", "0110")
        ' Four stored menu properties are set. FastOrder is expected as FastFoodOrderType 2,
        ' SendSessionEnd as DefaultHHTSendOption 2, DisableTipLine as NoTipLine Y, and font colour
        ' 5 as VDUBannerForeground 5.
        c.Menus(0).FastFoodOrderType = Menu.FastFoodOrderTypes.FastOrder
        c.Menus(0).HandHeldSendOption = Menu.HandHeldSendOptions.SendSessionEnd
        c.Menus(0).DisableTipLine = True
        c.Menus(0).KitchenVideoMenuHeaderFontColor = 5
        ' Only the menu is saved, which is enough for the export to read the new values.
        Assert.True(c.Menus(0).Save(True))
        Dim folder As String = TempFolder()
        Deploy(c, c.Sites(0), "DeployAll", "ExportToPath", True, "DataFolder", folder)
        Dim xml As String = IO.File.ReadAllText(IO.Path.Combine(folder, "0110", "Screens.xml"))
        For Each tag In {"<FastFoodOrderType>2<", "<DefaultHHTSendOption>2<", "<NoTipLine>Y<", "<VDUBannerForeground>5<"}
            Assert.Contains(tag, xml)
        Next
    End Sub

    ''' <summary>A menu with "Override the modify function" ticked exports NoModifyFunction Y, one left unticked N (left out of Screens.xml).</summary>
    <Fact>
    Public Sub MenuExportsNoModifyFunctionAsItsBox()
        Dim c As Concept = NewConcept("Modify function", "0111")
        c.Menus(0).DisableModifyFunction = True
        ' Dinner is left unticked, so it must not come out flagged.
        Dim dinner As Menu = c.Menus.Add(c.CreateMenu("Dinner"))
        dinner.Number = 2
        dinner.Project = c.Projects(0)
        Assert.True(c.Save(True))
        Dim folder As String = TempFolder()
        Deploy(c, c.Sites(0), "DeployAll", "ExportToPath", True, "DataFolder", folder)
        ' CStr of a missing element is Nothing, so a menu whose NoModifyFunction was left out of
        ' Screens.xml does not match "Y".
        Dim flagged = XDocument.Load(IO.Path.Combine(folder, "0111", "Screens.xml")).Descendants("Menu").Where(Function(m) CStr(m.Element("NoModifyFunction")) = "Y")
        ' Only Lunch, the ticked menu, carries NoModifyFunction Y.
        Assert.Equal({"Lunch"}, flagged.Select(Function(m) m.Element("MenuTitle").Value))
    End Sub
End Class
