Imports CyvoFen.MELVAVEL
Imports CyvoFen.MELVAVEL.Wizards
Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' Site pages (site list, workstations) and the rate grids of the tax rate and discount tier
''' pages, driven as a user does.
''' </summary>
Public Class TierAndSitePageTests

    <Fact>
    Public Sub WorkstationAddedThisVisitIsRemovedFromItsRowMenu()
        Dim concept = WizardDriver.NewConcept(WizardDriver.Start("TierSiteWorkstation"), "Workstation concept")
        Dim site = WizardDriver.NewSite(concept)
        site.Workstations.Add(concept.CreateWorkstation(site.ID, "Kiosk"))

        WizardDriver.Run(GetType(SiteManageWorkstations), New Hashtable From {{"ConceptRef", concept}, {"SiteRef", site}, {"WizardMode", WizardUtilities.WizardMode.WizardModify}},
            Sub(w)
                Dim grid = w.Find(Of DataGridView)("dgvSearchResults")
                WizardDriver.MouseClick(grid, grid.GetCellDisplayRectangle(grid.Columns("HostName").Index, 0, False), True)
                ' The row's menu is the page's own, shown at the pointer; its one item is picked by key.
                Dim menu = CType(w.Page.GetType().GetField("m_ItemMenu", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(w.Page), ContextMenuStrip)
                WizardDriver.WaitFor(Function() menu.Visible)
                WizardDriver.Key(menu, Keys.Down)
                WizardDriver.Key(menu, Keys.Enter)
                WizardDriver.WaitFor(Function() site.Workstations.Count = 0)
            End Sub)
    End Sub

End Class
