Imports CyvoFen.MELVAVEL
Imports CyvoFen.MELVAVEL.Wizards

''' <summary>
''' The Manage site mapping page's combo column as under Mono: an item is picked in the editing
''' control and the edit ends; a later edit without a pick keeps it.
''' </summary>
Public Class PrepCategoryMappingTests

    <Fact>
    Public Sub SitePrepCategoryPickedInTheMappingGridIsSaved()
        Dim root = WizardDriver.Start("MapPrepSite")
        Dim concept = WizardDriver.NewConcept(root, "Map concept")
        concept.UseSitePrepCategories = True
        concept.PrepCategories.Add(concept.CreatePrepCategory("Fryer", 1))
        concept.Save(True)
        WizardDriver.NewSite(concept)

        WizardDriver.Run(New SiteWizardCommand("LaunchSiteWizardModify", root),
            Sub(w)
                w.DoubleClick("dgvSearchResults", 0)
                w.Click("cmdPrepCategory")
                w.AddRow("dgvPrepCategories", 2, "Hot line")
                w.Next()
                Dim grid = w.Find(Of DataGridView)("dgvPrepCategories")
                grid.CurrentCell = grid.Rows(0).Cells("cmbSitePrepCategories")
                grid.BeginEdit(True)
                CType(grid.EditingControl, ComboBox).SelectedIndex = 1
                Assert.True(grid.EndEdit())
                grid.BeginEdit(True)
                Assert.True(grid.EndEdit())
                w.Next()
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Sites.PrepCategory.Mapping] m INNER JOIN [MELVAVEL.Sites.PrepCategories] s ON s.SitePrepCategoryId = m.SitePrepCategoryId WHERE s.SitePrepCategoryName = @p0", "Hot line"))
    End Sub

End Class
