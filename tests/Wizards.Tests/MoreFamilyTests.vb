Imports CyvoFen.MELVAVEL
Imports CyvoFen.MELVAVEL.Wizards
Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' The other wizard families, each from its command to the rows it saves.
''' </summary>
Public Class MoreFamilyTests

    <Fact>
    Public Sub SiteWizardSavesSiteRefusingATakenNumber()
        Dim root = WizardDriver.Start("WizardsSite")
        Dim concept = WizardDriver.NewConcept(root, "Site concept")
        WizardDriver.NewSite(concept)
        SaveTiers(concept)

        WizardDriver.Run(New SiteWizardCommand("LaunchSiteWizard", root),
            Sub(w)
                w.Click("cmdAddSite")
                w.Click("cmdCreateBlankSite")
                w.Type("txtSiteName", "Harbour")
                w.Type("txtSiteDescription", "Harbour front")
                w.Next()
                w.Type("txtSiteNumber", "1")
                w.Next()
                Assert.IsType(Of SiteEnterSiteNumber)(w.Page)
                w.Type("txtSiteNumber", "2")
                w.Next()
                w.Type("txtAddress1", "1 Quay street")
                w.Next()
                Assert.IsType(Of SiteEnterRelatedObjects)(w.Page)
                w.Next()
                w.Next()
                w.Next()
                w.Next()
                Assert.IsType(Of SiteSaveExit)(w.Page)
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Sites] WHERE SiteName = @p0 AND SiteNumber = 2", "Harbour"))
    End Sub

    ''' <summary>Saves one active tier of each kind a site must point at.</summary>
    Private Shared Sub SaveTiers(ByVal concept As Concept)
        Dim shift = concept.CreateShiftTier("Shifts", True)
        Dim tax = concept.CreateTaxTier("Taxes", True)
        Dim rate = concept.CreateTaxRateTier("Rates", True)
        Dim discount = concept.CreateDiscountTier("Discounts", True)
        Dim language = concept.CreateLanguage("English")
        For Each tier As Object In {shift, tax, rate, discount, language}
            tier.Description = tier.Name
            tier.Save(True)
        Next
    End Sub

End Class
