Public Class SiteSelectModifyAction

    ' Used to store the position of the cmd turn on,turn off buttons.
    ' This avoids any intricacies with assigning them to a global scope variable.
    Private m_TurnOnOffButtonPosition As System.Drawing.Point

    Private Sub SiteSelectModifyAction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = System.Windows.Forms.DockStyle.Fill
        ' Saved before any page entry moves the button, so a later entry for an active site can
        ' put it back where the designer placed it.
        m_TurnOnOffButtonPosition = cmdTurnSiteOff.Location

        'Set the flag if this is wizard is editing subscription action.
        Me.Frame.WizardSession("ManageSubscriptions") = False
    End Sub

    Private Sub SiteSelectModifyAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Const NOT_DISABLED As Boolean = True

        ' With no site in the session, the title, images and button states keep whatever an
        ' earlier entry set.
        If Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef") IsNot Nothing Then
            Me.Title = String.Format("What do you want to do with '{0}'?", Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef").Name)
            cmdModifySettings.Image = CyvoFen.MELVAVEL.Wizards.Resources.Sites.Images.sites_settings_48x48
            cmdManageSiteTiers.Image = CyvoFen.MELVAVEL.Wizards.Resources.Sites.Images.sites_right_48x48
            cmdDeploy.Image = CyvoFen.MELVAVEL.Wizards.Resources.Project.Images.project_world_48x48
            cmdPrepCategory.Image = CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Images.Button_Blue_Right_48x48

            'If the site in question is disabled, we want to change the generic text of the 
            'cmdTurnSiteOff button so the user is presented with a way to activate the site.  And, hide the 
            'other buttons, since thier editing and import/export actions cannot be performed on a disabled
            'site.  When they activate the site again, the site will "revert" to its prior state.
            Dim deactivated As Boolean = Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef").Disabled
            ' Visibility and placement are set on every entry, because an earlier entry for a
            ' disabled site leaves buttons hidden and moved. The prep category button stays
            ' visible either way.
            If Not deactivated Then
                cmdTurnSiteOff.Text = "Turn it off"
                cmdTurnSiteOff.Description = "Disable this site. I don't want to use it anymore."
                cmdTurnSiteOff.Image = CyvoFen.MELVAVEL.Wizards.Resources.Sites.Images.sites_shield_delete_48x48
                cmdTurnSiteOff.Location = m_TurnOnOffButtonPosition ' return to original position
                cmdModifySettings.Visible = True
                cmdDeploy.Visible = True
                cmdManageSiteTiers.Visible = True
            Else
                If deactivated = NOT_DISABLED Then
                    cmdTurnSiteOff.Text = "Turn it on"
                    cmdTurnSiteOff.Description = "This site will be activated. All settings have retained thier last known values."
                    cmdTurnSiteOff.Image = CyvoFen.MELVAVEL.Wizards.Resources.Sites.Images.sites_shield_apply_48x48
                    ' The settings button is hidden for a disabled site, so the on/off button
                    ' takes its first slot.
                    cmdTurnSiteOff.Location = cmdModifySettings.Location  ' Call attention button is first "command" button, so its easier to see
                    cmdModifySettings.Visible = False
                    cmdDeploy.Visible = False
                    cmdManageSiteTiers.Visible = False
                End If
            End If
        End If

        Dim mode = Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        ' Enabled is reset on every entry so that leaving copy mode turns these buttons back on.
        ' Settings and prep categories stay usable while copying.
        If mode = WizardUtilities.WizardMode.WizardCopy Then
            cmdDeploy.Enabled = False
            cmdManageSiteTiers.Enabled = False
            cmdTurnSiteOff.Enabled = False
        Else
            cmdDeploy.Enabled = True
            cmdManageSiteTiers.Enabled = True
            cmdTurnSiteOff.Enabled = True
        End If
    End Sub

    Private Sub cmdModifySettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifySettings.Click
        Me.Frame.Go(GetType(SiteEnterName))
    End Sub

    Private Sub cmdTurnSiteOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTurnSiteOff.Click
        Const NOT_DISABLED As Boolean = True
        ' Needs a site under "SiteRef". The wizard finishes after either change is saved.
        Dim deactivated As Boolean = Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef").Disabled

        ' If site is not disabled, disable it.
        If Not deactivated Then
            Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef").Disabled = True
            Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef").Save(False)
        Else
            If deactivated = NOT_DISABLED Then
                'If site is disabled, enable it.
                Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef").Disabled = False
                Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef").Save(False)
            End If
        End If
        Me.Frame.Finish()
    End Sub

    Private Sub cmdDeploy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeploy.Click
        ' Specify that we want a "full" export
        Me.Frame.WizardSession("DeployTo") = "Site"
        ' The export pages read these session keys, so the names and values must match theirs.
        Me.Frame.WizardSession("Site") = Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Site)("SiteRef")
        Me.Frame.WizardSession("DataMode") = "Full"
        Me.Frame.Go(GetType(Deployment.DeploymentSelectExportMethod))
    End Sub

    Private Sub cmdManageSiteTiers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManageSiteTiers.Click
        ' Load sets this flag to False, so it is True only after this button is chosen.
        Me.Frame.WizardSession("ManageSubscriptions") = True
        ' "ConceptRef" must hold a Concept. Any other object makes CType throw, and Nothing fails
        ' on reading DIFSEnabled.
        If CType(Me.Frame.WizardSession("ConceptRef"), Cyvofen.MELVAVEL.DataObjects.Concept).DIFSEnabled Then
            Me.Frame.Go(GetType(SiteManageWorkstations))
        Else
            Me.Frame.Go(GetType(SiteEnterRelatedObjects))
        End If
    End Sub

    Private Sub cmdPrepCategory_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrepCategory.Click
        Me.Frame.WizardSession("ManagePrepCategories") = True
        Me.Frame.Go(GetType(SiteEnterPrepCategories))
    End Sub

    Private Sub cmdPrepSequence_Click(sender As Object, e As EventArgs) Handles cmdPrepSequence.Click
        Me.Frame.Go(GetType(SiteSelectPrepSequences))
    End Sub
End Class
