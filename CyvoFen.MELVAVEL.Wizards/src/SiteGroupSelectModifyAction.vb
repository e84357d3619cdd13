' Wizard page offering three actions on the site group stored in the wizard session under
' "SiteGroupRef": change its settings, turn it on or off, or deploy it. On each page entry it
' reads that group to set the title, then relabels and enables the buttons by the group's Disabled
' flag and site count. Each button click moves the wizard frame to the matching next page.
' Deploying first writes the deploy target and data mode into the session.
Imports Cyvofen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.Deployment

<System.ComponentModel.ToolboxItem(False)> _
Public Class SiteGroupSelectModifyAction

  Private Sub SiteGroupSelectModifyAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    ' Fill makes the page take up all of the area its container gives it.
    Me.Dock = DockStyle.Fill
  End Sub

  Private Sub SiteGroupSelectModifyAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
    Const [Turn_It_On_Label] As String = "Turn it on"
    ' Enabled is True, so Case Not [Enabled] below matches Disabled = False and Case [Enabled]
    ' matches Disabled = True.
    Dim [Enabled] = True

    ' Set the Title
    ' ------------------------------------------------------------------------
    Title = String.Format("What do you want to do with '{0}'? ", Frame.GetSession(Of SiteGroup)("SiteGroupRef").Name)

    ' Set graphics
    ' ------------------------------------------------------------------------
    With cmdChangeSettings
      .Image = Resources.SiteGroup.Images.group_settings_48x48
    End With

    With cmdDeploySiteGroup
      .Image = Resources.SiteGroup.Images.group_world_48x48
    End With

    ' Deploying needs at least one site in the group
    ' ------------------------------------------------------------------------
    cmdTurnSiteGroupOff.Enabled = True
    ' A group with zero sites leaves this button off; the Select Case below can still switch it
    ' off for a disabled group.
    cmdDeploySiteGroup.Enabled = (Frame.GetSession(Of SiteGroup)("SiteGroupRef").Sites.Count > 0)

    ' Modify the text if this site is already offline
    ' ------------------------------------------------------------------------
    With Frame.GetSession(Of SiteGroup)("SiteGroupRef")
      ' Example: with Disabled = False the button offers "Turn it off" and deploy depends on site
      ' count. With Disabled = True it offers turning the group on and locks out both settings and
      ' deploy.
      Select Case .Disabled
        Case Not [Enabled]
          cmdTurnSiteGroupOff.Text = "Turn it off"
          cmdTurnSiteGroupOff.Description = "Disable this site group. I do not want to manage this site group with NCM anymore."
          cmdTurnSiteGroupOff.Image = Resources.SiteGroup.Images.group_shield_delete_48x48
          cmdChangeSettings.Enabled = True
          cmdDeploySiteGroup.Enabled = (.Sites.Count > 0)

        Case [Enabled]
          cmdTurnSiteGroupOff.Text = [Turn_It_On_Label]
          cmdTurnSiteGroupOff.Description = "This site will be activated. All settings have retained their last known values."
          cmdTurnSiteGroupOff.Image = Resources.SiteGroup.Images.group_shield_apply_48x48
          cmdChangeSettings.Enabled = False
          cmdDeploySiteGroup.Enabled = False

      End Select
    End With
  End Sub

#Region " Subroutines "

  Private Sub cmdChangeSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeSettings.Click
    Frame.Go(GetType(SiteGroupEnterName))
  End Sub

  Private Sub cmdTurnSiteGroupOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTurnSiteGroupOff.Click
    Frame.Go(GetType(SiteGroupTurnOnOff))
  End Sub

  Private Sub cmdDeploySiteGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeploySiteGroup.Click
    With Frame
      .WizardSession("DeployTo") = "SiteGroup"
      .WizardSession("DataMode") = "Full"
      ' The group read from the session is stored back under the same key next to the deploy
      ' values before Go, so the next page finds all three in place.
      .WizardSession("SiteGroupRef") = Frame.GetSession(Of SiteGroup)("SiteGroupRef")
      .Go(GetType(DeploymentSelectExportMethod))
    End With
  End Sub

#End Region

End Class
