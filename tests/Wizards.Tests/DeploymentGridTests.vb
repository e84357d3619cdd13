Imports CyvoFen.MELVAVEL

''' <summary>
''' The deploy commands of the startup tiles open their wizard on the grid page, which binds its
''' grid before the wizard is shown.
''' </summary>
Public Class DeploymentGridTests

    <Fact>
    Public Sub DeployGridsKeepTheirHeadersWhenTheWizardOpensOnThem()
        Dim root = WizardDriver.Start("DeployGrids")
        WizardDriver.NewSite(WizardDriver.NewConcept(root, "Deploy concept"))
        Dim items = root.WorkItems.AddNew(Of WizardWorkItem)("MELVAVEL.WizardWorkItem")
        For Each deploy As EventHandler In New EventHandler() {AddressOf items.DeployBySite, AddressOf items.DeployBySiteGroup}
            WizardDriver.Run(Sub() deploy(Nothing, EventArgs.Empty),
                Sub(w) Assert.DoesNotContain(w.Find(Of DataGridView)("dgvSearchResults").Columns.Cast(Of DataGridViewColumn)(), Function(c) c.Visible AndAlso c.HeaderText = c.DataPropertyName))
        Next
    End Sub

    ''' <summary>Deploying a site group, Next with search text that lists no group stays on the page.</summary>
    <Fact>
    Public Sub SiteGroupNextWithNoGroupListedStaysOnThePage()
        Dim root = WizardDriver.Start("DeployNoGroup")
        Dim concept = WizardDriver.NewConcept(root, "Deploy concept")
        Dim group = concept.CreateGroup("North")
        group.Sites.Add(WizardDriver.NewSite(concept))
        Assert.True(group.Save(True))
        Dim items = root.WorkItems.AddNew(Of WizardWorkItem)("MELVAVEL.WizardWorkItem")
        WizardDriver.Run(Sub() items.DeployBySiteGroup(Nothing, EventArgs.Empty),
            Sub(w)
                w.Type("txtSearchWords", "South")
                w.Next()
                Assert.IsType(Of CyvoFen.MELVAVEL.Wizards.Deployment.DeploymentSelectSiteGroups)(w.Page)
            End Sub)
    End Sub

End Class
