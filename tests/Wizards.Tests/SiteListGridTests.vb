Imports CyvoFen.MELVAVEL

''' <summary>
''' "Manage a site" opens its wizard on the site list, which binds its grid before the wizard is
''' shown.
''' </summary>
Public Class SiteListGridTests

    <Fact>
    Public Sub ManageSiteListShowsTheStatusImageAndItsHeaders()
        Dim root = WizardDriver.Start("SiteListGrid")
        WizardDriver.NewSite(WizardDriver.NewConcept(root, "Site list concept"))

        WizardDriver.Run(New SiteWizardCommand("LaunchSiteWizardModify", root),
            Sub(w)
                Dim columns = w.Find(Of DataGridView)("dgvSearchResults").Columns
                Assert.IsType(Of DataGridViewImageColumn)(columns("SiteEnabled"))
                Assert.DoesNotContain(columns.Cast(Of DataGridViewColumn)(), Function(c) c.Visible AndAlso c.HeaderText = c.DataPropertyName)
            End Sub)
    End Sub

End Class
