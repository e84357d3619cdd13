' Sets this page's title and makes the export-method page its next page each time it is entered.
Imports TorreTo.Shell.Wizard

Public Class DeploymentSelectProceed

    Private Sub DeploymentSelectProceed_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyClass.WizardPageEnter
        Me.Dock = DockStyle.Fill

        Me.NextPage = GetType(DeploymentSelectExportMethod)
        Me.Title = "POSitouch system changes"
    End Sub

End Class
