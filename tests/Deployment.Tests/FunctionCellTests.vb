''' <summary>
''' A function button placed on a screen, exported as the deployment wizard exports it.
''' </summary>
Partial Public Class DeploymentTests

    ''' <summary>
    ''' A button that goes to another screen is cell type 24: its item goes to UpdateItems.xml with
    ''' that screen's number as price 1 (ScreenExport.vb SetFunctionButton, SetButton).
    ''' </summary>
    <Fact>
    Public Sub FunctionButtonToAScreenGoesToUpdateItems()
        Dim c As Concept = NewConcept("Function cell", "0108")
        Dim drinks As Screen = c.Screens.Add(c.CreateScreen("Drinks", 6))
        drinks.Project = c.Projects(0)
        Dim item As Item = c.Items.Add(c.CreateItem("To drinks"))
        item.Number = 150
        item.MajorCategoryID = c.MajorCategories(0).ID
        item.MinorCategoryID = c.MajorCategories(0).MinorCategories(0).ID
        item.Project = c.Projects(0)
        Dim button As Button = c.Buttons.Add(c.CreateButton("Drinks"))
        button.ButtonType = Button.ButtonTypes.Function
        button.Properties.FunctionType = ButtonProperties.FunctionTypes.BtnFun_AlternateScreen
        button.Item = item
        button.Project = c.Projects(0)
        Assert.True(c.Save(True))
        button.Properties.AlternateScreenId = drinks.ID
        c.Menus(0).Screens.Add(drinks)
        c.Screens.First().MasterScreenButtons.Add(New ScreenButton(button))
        Assert.True(c.Save(True))
        Dim folder As String = TempFolder()
        Dim session As Hashtable = Deploy(c, c.Sites(0), "DeployAll", "ExportToPath", True, "DataFolder", folder)
        Assert.True(Errors(session) = "", Errors(session))
        Dim items As New Xml.XmlDocument
        items.Load(IO.Path.Combine(folder, "0108", "UpdateItems.xml"))
        Assert.Equal("6", items.SelectSingleNode("ItemMaintenance/MenuItem[ItemNumber='150']/Price1").InnerText)
    End Sub

End Class
