Imports CyvoFen.MELVAVEL

''' <summary>Lists of data objects show their names.</summary>
Public Class DataObjectNameTests

    <Fact>
    Public Sub ItemWizardCategoryListShowsNames()
        Dim root = WizardDriver.Start("WizardsNames")
        WizardDriver.PricedItem(WizardDriver.NewConcept(root, "Names concept"), "Fries", 1)

        WizardDriver.Run(New ItemWizardCommand("LaunchItemWizardAdd", root),
            Sub(w)
                w.Click("cmdCreateNew")
                w.Type("txtItemName", "Burger")
                w.Next()
                Assert.Equal("Food", w.Find(Of ComboBox)("cmbMajorCategories").Text)
            End Sub)
    End Sub
End Class
