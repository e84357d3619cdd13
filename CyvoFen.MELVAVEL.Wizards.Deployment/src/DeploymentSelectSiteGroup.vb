' Shows each site group of the session's concept as a command button, and turns a click on one
' into a deployment choice. Clicking records the target type, the chosen group and a full data
' mode in the wizard session, then opens the export method page. The page needs "ConceptRef" to be
' in the session before it is entered. The buttons are rebuilt on every entry.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

Public Class DeploymentSelectSiteGroup

    Private Sub DeploymentSelectSiteGroup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub DeploymentSelectSiteGroup_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        Me.Title = "Select a Site group"

        'Make sure we have the concept
        If Not Frame.GetSession(Of Concept)("ConceptRef") Is Nothing Then

            Dim gGroup As SiteGroup
            'Create new buttons for each group record
            ModuleExtender.DisposeControls(flpSiteGroups)
            ' Buttons from an earlier visit are removed before rebuilding, so re-entering the page
            ' does not add a second set.
            flpSiteGroups.Controls.Clear()
            For Each gGroup In Frame.GetSession(Of Concept)("ConceptRef").Groups
                ' Each button carries its SiteGroup as the data argument, which GroupClicked later
                ' reads back from the control's Tag.
                ModuleExtender.CreateCommandButton(gGroup.Name, _
                                            gGroup.Description, _
                                            gGroup, _
                                            CyvoFen.MELVAVEL.Wizards.Resources.SiteGroup.Images.group_blue_right_48x48, _
                                            AddressOf GroupClicked, flpSiteGroups)
            Next

        Else
            Throw New NullReferenceException("You must set the Frame.WizardSession(""ConceptRef"") Property")
        End If

    End Sub

    Private Sub GroupClicked(ByVal sender As Object, ByVal e As EventArgs)

        If Not sender Is Nothing Then 'Make sure we were passed a sender
            Frame.WizardSession("DeployTo") = "SiteGroup"
            ' Tag holds the SiteGroup object given when the button was built. All three session
            ' values are written before Go, so they are in place when the export method page is
            ' shown.
            Frame.WizardSession("SiteGroupRef") = CType(sender, Control).Tag
            Frame.WizardSession("DataMode") = "Full"
            Frame.Go(GetType(Wizards.Deployment.DeploymentSelectExportMethod))
        End If
    End Sub

End Class
