''' <summary>
''' Lets the user choose how to deploy. Each button writes a "DeployTo" value into the shared wizard
''' session and moves the frame to the matching selection page, either by individual sites or by
''' site group. The title and button images are set every time the page is entered, not once at
''' load.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class DeploymentSelectAction
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    Private Sub DeploymentSelectAction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub DeploymentSelectAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        Me.Title = "What kind of deployment would you like to do?"
        cmdDeployBySite.Image = CyvoFen.MELVAVEL.Wizards.Resources.Sites.Images.sites_blue_right_48x48
        cmdDeployBySiteGroup.Image = CyvoFen.MELVAVEL.Wizards.Resources.SiteGroup.Images.group_blue_right_48x48
    End Sub

    Private Sub cmdDeployBySite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeployBySite.Click
        ' The choice is stored before calling Go, so it is already in the session when the frame
        ' leaves this page.
        Me.Frame.WizardSession("DeployTo") = "MultiSite"
        Me.Frame.Go(GetType(DeploymentSelectSites))
    End Sub

    Private Sub cmdDeployBySiteGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeployBySiteGroup.Click
        Me.Frame.WizardSession("DeployTo") = "SiteGroup"
        Me.Frame.Go(GetType(DeploymentSelectSiteGroups))
    End Sub
End Class
