Imports CyvoFen.MELVAVEL
Imports CyvoFen.MELVAVEL.Wizards
Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' Site copy, comp types, imported items' prices and the task link texts.
''' </summary>
Public Class Issue20Tests

    <Fact>
    Public Sub SiteCopyIsANewSiteRefusingTheSourcesNumber()
        Dim root = WizardDriver.Start("WizardsSiteCopy")
        Dim concept = WizardDriver.NewConcept(root, "Site copy concept")
        Dim source = WizardDriver.NewSite(concept)
        MoreFamilyTests.SaveTiers(concept)

        WizardDriver.Run(New SiteWizardCommand("LaunchSiteWizard", root),
            Sub(w)
                w.Click("cmdAddSite")
                w.Click("cmdCopyExistingSite")
                w.DoubleClick("dgvSearchResults", 0)
                w.Click("cmdModifySettings")
                w.Type("txtSiteName", "Dock")
                w.Next()
                w.Next()
                Assert.IsType(Of SiteEnterSiteNumber)(w.Page)
                w.Type("txtSiteNumber", "2")
                w.Next()
                w.Type("txtCity", "South Portland")
                w.Type("txtState", "ME")
                w.Next()
                MoreFamilyTests.PickSiteTiers(w)
                w.Next()
                w.Next()
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Sites] WHERE SiteId = @p0 AND SiteName = @p1 AND SiteNumber = 1", source.ID, "Main street"))
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Sites] WHERE SiteName = @p0 AND SiteNumber = 2", "Dock"))
    End Sub

End Class
