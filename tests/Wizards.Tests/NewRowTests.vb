Imports CyvoFen.MELVAVEL
Imports CyvoFen.MELVAVEL.Wizards

''' <summary>
''' Rows typed into a grid's new row as under Mono, which raises UserAddedRow as the current cell
''' enters the new row and again for the next new row once the typed row is committed.
''' </summary>
Public Class NewRowTests

    <Fact>
    Public Sub ManageSiteSavesNumberedPrepCategories()
        Dim root = WizardDriver.Start("NewRowSite")
        Dim concept = WizardDriver.NewConcept(root, "Prep concept")
        concept.PrepCategories.Add(concept.CreatePrepCategory("Fryer", 1))
        concept.PrepCategories.Add(concept.CreatePrepCategory("Oven", 2))
        concept.Save(True)
        WizardDriver.NewSite(concept)

        WizardDriver.Run(New SiteWizardCommand("LaunchSiteWizardModify", root),
            Sub(w)
                w.DoubleClick("dgvSearchResults", 0)
                w.Click("cmdPrepCategory")
                w.AddRow("dgvPrepCategories", 2, "Hot line")
                w.AddRow("dgvPrepCategories", 2, "Cold line")
                w.Next()
                Dim site = w.Wizard.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef")
                w.Edit("dgvPrepCategories", 0, 3, site.PrepCategories(1).ID)
                w.Edit("dgvPrepCategories", 1, 3, site.PrepCategories(2).ID)
                w.Next()
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(2, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Sites.PrepCategories] WHERE SitePrepCategoryNumber = CASE SitePrepCategoryName WHEN @p0 THEN 1 WHEN @p1 THEN 2 END", "Hot line", "Cold line"))
    End Sub

End Class
