' Wizard page for turning a site group off or on. On entry it reads the site group stored in the
' wizard session under "SiteGroupRef" and sets the single command button's wording and image for
' whichever change applies. Clicking the button flips the group's Disabled flag, saves it, and
' then either ends the wizard or moves to another page.
Option Strict On
Option Explicit On

<System.ComponentModel.ToolboxItem(False)> _
Public Class SiteGroupTurnOnOff

    Private Sub SiteGroupTurnOnOff_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Fill the host so the page takes up the whole wizard area.
        Me.Dock = DockStyle.Fill

    End Sub

    Private Sub SiteGroupTurnOnOff_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        Dim bTurnOn As Boolean = True

        HeaderTitle = String.Format("Managing '{0}'", Frame.GetSession(Of DataObjects.SiteGroup)("SiteGroupRef").Name)
        lblErrorMessage.Visible = False

        ' An enabled group is offered the turn-off wording and image; a disabled group gets the
        ' turn-on wording.
        Select Case Frame.GetSession(Of DataObjects.SiteGroup)("SiteGroupRef").Disabled
            Case Is = False
                Title = "Are you sure you want to turn off this site group?"
                cmdTurnSiteGroupOnOff.Text = "I'm sure, turn off this site group"
                cmdTurnSiteGroupOnOff.Description = "Disable this site group. I don't want to use it anymore."
                cmdTurnSiteGroupOnOff.Image = Resources.SiteGroup.Images.group_shield_delete_48x48
            ' bTurnOn is True, so this branch runs when the group is currently disabled.
            Case Is = bTurnOn
                Title = "Would you like to turn on this site group?"
                cmdTurnSiteGroupOnOff.Text = "Yes, turn on this site group"
                cmdTurnSiteGroupOnOff.Description = "This site group will be activated. All settings have retained thier last known values"
                cmdTurnSiteGroupOnOff.Image = Resources.SiteGroup.Images.group_shield_apply_48x48
        End Select

    End Sub

    Private Sub cmdTurnSiteGroupOnOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTurnSiteGroupOnOff.Click

        Dim bTurnOn As Boolean = True

        Select Case Frame.GetSession(Of DataObjects.SiteGroup)("SiteGroupRef").Disabled
            Case Is = False
                Frame.GetSession(Of DataObjects.SiteGroup)("SiteGroupRef").Disabled = True
                Frame.GetSession(Of DataObjects.SiteGroup)("SiteGroupRef").Save(False)
                ' Turning the group off ends the wizard here, while turning it on below goes on to
                ' the SiteGroupSelectModifyAction page.
                Frame.Finish()
            Case Is = bTurnOn
                Frame.GetSession(Of DataObjects.SiteGroup)("SiteGroupRef").Disabled = False
                Frame.GetSession(Of DataObjects.SiteGroup)("SiteGroupRef").Save(False)
                Frame.Go(GetType(SiteGroupSelectModifyAction))
        End Select

    End Sub

End Class
