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

End Class
