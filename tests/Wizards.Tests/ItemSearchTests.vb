Imports CyvoFen.MELVAVEL.Wizards

''' <summary>Search boxes of item lists, typed into as a user types.</summary>
Public Class ItemSearchTests

    <Fact>
    Public Sub ScreenItemSearchWithAPercentSignFindsTheItem()
        Dim concept = WizardDriver.NewConcept(WizardDriver.Start("SearchScreenItem"), "Search concept")
        WizardDriver.NewItem(concept, "Burger 10%off", 101).Save(True)
        WizardDriver.NewItem(concept, "Fries", 102).Save(True)

        WizardDriver.Run(GetType(ScreenSelectItem), New Hashtable From {{"ConceptRef", concept}},
            Sub(w)
                w.Type("txtSearchWords", "10%off")
                Assert.Equal({"Burger 10%off"}, w.Find(Of DataGridView)("dgvSearchResults").Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("ItemName").Value)))
            End Sub)
    End Sub

End Class
