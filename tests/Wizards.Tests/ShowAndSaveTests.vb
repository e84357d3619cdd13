Imports CyvoFen.MELVAVEL
Imports CyvoFen.MELVAVEL.Wizards
Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' Wizard pages that show what is stored and save what is typed on them.
''' </summary>
Partial Public Class MoreFamilyTests

    <Fact>
    Public Sub ManageScreenTiersListsAndRenamesTheGroupsTier()
        Dim root = WizardDriver.Start("WizardsManageScreenTiers")
        Dim concept = WizardDriver.NewConcept(root, "Screen tiers concept")
        SaveTiers(concept)

        WizardDriver.Run(New ScreenTierGroupCommands("ScreenTierGroupWizardManage", root),
            Sub(w)
                w.DoubleClick("dgvGroups", 0)
                w.Click("cmdModifyScreenTiers")
                Assert.Equal("Breakfast", w.Find(Of DataGridView)("dgvScreenTiers").Rows(0).Cells(0).Value)
                w.Edit("dgvScreenTiers", 0, 0, "Early")
                w.Next()
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.ScreenTiers] WHERE ScreenTierName = @p0", "Early"))
    End Sub

End Class
