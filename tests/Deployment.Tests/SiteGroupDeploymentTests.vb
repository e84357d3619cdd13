Imports TorreTo.Shell.Wizard

Partial Public Class DeploymentTests

    ''' <summary>
    ''' "Deploy a Site Group" opens DeploymentSelectSiteGroups; the group picked there is exported
    ''' to a folder per site.
    ''' </summary>
    <Fact>
    Public Sub SiteGroupPickedOnItsPageIsExportedToEachSitesFolder()
        ' The two site numbers given to NewConcept are also the names of the per-site folders
        ' checked at the end.
        Dim c As Concept = NewConcept("Site group", "0108", "0109")
        Dim group As SiteGroup = c.CreateGroup()
        group.Name = "Both"
        group.Description = "Both sites"
        For Each site As Site In c.Sites
            group.Sites.Add(site)
        Next
        ' Save(True) must succeed before the wizard runs, because the selection page can only list
        ' a group that is already stored.
        Assert.True(group.Save(True))
        Dim picked As Object
        Using wizard As New AeroWizard
            wizard.Show()
            ' The selection page reads its concept from the session key "ConceptRef", so that key
            ' is set before the wizard moves to the page.
            wizard.Frame.WizardSession("ConceptRef") = c
            wizard.Frame.Go(GetType(DeploymentSelectSiteGroups))
            ' Moving past the selection page is what stores the chosen group under "SiteGroupRef"
            ' in the session.
            wizard.Frame.Go(wizard.Frame.CurrentPage.NextPage)
            picked = wizard.Frame.WizardSession("SiteGroupRef")
        End Using
        Dim folder As String = TempFolder()
        ' The group read from the session is handed on unchanged as the SiteGroupRef value, beside
        ' the export switch and the target folder.
        Deploy(c, Nothing, "DeployAll", "DeployTo", "SiteGroup", "SiteGroupRef", picked, "ExportToPath", True, "DataFolder", folder)
        Assert.True(IO.File.Exists(IO.Path.Combine(folder, "0108", "Screens.xml")))
        Assert.True(IO.File.Exists(IO.Path.Combine(folder, "0109", "Screens.xml")))
    End Sub
End Class
