Imports CyvoFen.MELVAVEL
Imports CyvoFen.MELVAVEL.Wizards

''' <summary>
''' Rows typed into a grid's new row as under Mono, which raises UserAddedRow as the current cell
''' enters the new row and again for the next new row once the typed row is committed; the rows
''' then mapped through the grid's combo cells as Mono edits them.
''' </summary>
Public Class NewRowTests

    <Fact>
    Public Sub ManageSiteSavesNumberedAndMappedPrepCategories()
        Dim root = WizardDriver.Start("NewRowSite")
        Dim concept = WizardDriver.NewConcept(root, "Prep concept")
        concept.UseSitePrepCategories = True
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
                ' Each concept category is mapped as under Mono: a site category picked in the
                ' editing control and the edit ended; a later edit without a pick keeps it.
                Dim grid = w.Find(Of DataGridView)("dgvPrepCategories")
                For Each row As Integer In {0, 1}
                    grid.CurrentCell = grid.Rows(row).Cells("cmbSitePrepCategories")
                    grid.BeginEdit(True)
                    CType(grid.EditingControl, ComboBox).SelectedIndex = row + 1
                    Assert.True(grid.EndEdit())
                Next
                grid.BeginEdit(True)
                Assert.True(grid.EndEdit())
                w.Next()
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(2, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Sites.PrepCategories] WHERE SitePrepCategoryNumber = CASE SitePrepCategoryName WHEN @p0 THEN 1 WHEN @p1 THEN 2 END", "Hot line", "Cold line"))
        Assert.Equal(2, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Sites.PrepCategory.Mapping] m INNER JOIN [MELVAVEL.Sites.PrepCategories] s ON s.SitePrepCategoryId = m.SitePrepCategoryId WHERE s.SitePrepCategoryName IN (@p0, @p1)", "Hot line", "Cold line"))
    End Sub

End Class
