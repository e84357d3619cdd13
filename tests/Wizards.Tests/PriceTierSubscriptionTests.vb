Imports CyvoFen.MELVAVEL

''' <summary>Price tier group › Manage site subscriptions for a site that has no tier of the group yet.</summary>
Public Class PriceTierSubscriptionTests

    ''' <summary>
    ''' The concept gets one priced item and one site, and the site has no tier of that item's tier
    ''' group yet; the first tier is then picked for it in the subscription grid and saved.
    ''' </summary>
    <Fact>
    Public Sub ATierPickedForANewSiteIsSaved()
        Dim root = WizardDriver.Start("WizardsTierSubscription")
        Dim concept = WizardDriver.NewConcept(root, "Subscription concept")
        Dim item = WizardDriver.PricedItem(concept, "Burger", 100)
        Dim site = WizardDriver.NewSite(concept)

        WizardDriver.Run(New PriceTierCommands("PriceTiersWizardManage", root),
            Sub(w)
                ' The driver clicks the Tag of the first control in the flow panel, so the group
                ' opened is whichever tier group the panel lists first.
                w.Click(w.Find(Of Control)("flpPriceTier").Controls(0).Tag)
                w.Click("cmdChangeSubscription")
                Dim grid = w.Find(Of DataGridView)("dgvSites")
                grid.CurrentCell = grid.Rows(0).Cells("cboPriceTier")
                grid.BeginEdit(True)
                CType(grid.EditingControl, ComboBox).SelectedIndex = 0
                grid.EndEdit()
                w.Next()
                w.Click("cmdSaveChangesYes")
            End Sub)

        ' The test expects exactly one link row from the site to the tier under which the item's
        ' first price was made, so the combo entry at index 0 must be that tier.
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Sites.PriceTiers] WHERE SiteId = @p0 AND PriceTierId = @p1", site.ID, item.Prices(0).PriceTierID))
    End Sub
End Class
