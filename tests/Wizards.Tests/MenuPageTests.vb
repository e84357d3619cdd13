Imports CyvoFen.MELVAVEL.Wizards
Imports DataMenu = Cyvofen.MELVAVEL.DataObjects.Menu

Public Class MenuPageTests

    ''' <summary>Managing a menu, the order type and hand-held send option pages show the stored values, and Next keeps them.</summary>
    <Fact>
    Public Sub MenuPagesKeepTheStoredOrderTypeAndSendOption()
        Dim root = WizardDriver.Start("WizardsMenuPages")
        Dim concept = WizardDriver.NewConcept(root, "Menu pages")
        Dim m As DataMenu = concept.CreateMenu("Drive thru")
        m.FastFoodOrderType = DataMenu.FastFoodOrderTypes.FastOrder
        m.HandHeldSendOption = DataMenu.HandHeldSendOptions.SendSessionEnd
        For Each page In {GetType(MenuEnterFastOrderMiscTableProperties), GetType(MenuEnterAdvancedProperties3)}
            WizardDriver.Run(page, New Hashtable From {{"MenuRef", m}, {"ConceptRef", concept}}, Sub(w) w.Next())
        Next
        Assert.Equal(DataMenu.FastFoodOrderTypes.FastOrder, m.FastFoodOrderType)
        Assert.Equal(DataMenu.HandHeldSendOptions.SendSessionEnd, m.HandHeldSendOption)
    End Sub
End Class
