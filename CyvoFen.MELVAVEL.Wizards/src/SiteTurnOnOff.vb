' Provides a wizard page that switches the session's "SiteRef" site between active and disabled.
' When the page is entered, it reads the site's Disabled flag and sets the title, button text,
' description and image to offer the opposite state. A click reads the flag again, flips it and
' saves the site. Disabling ends the wizard with Frame.Finish, while re-enabling moves on to
' SiteSelectModifyAction.
Imports System.ComponentModel

<ToolboxItem(False)> _
Public Class SiteTurnOnOff
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    Private Sub SiteTurnOnOff_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub SiteTurnOnOff_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' These constants name values of the Disabled flag, so "enabled" means Disabled = False.
        Const disabled As Boolean = True
        Const enabled As Boolean = False

        HeaderTitle = String.Format("Managing '{0}'", Frame.GetSession(Of DataObjects.Site)("SiteRef").Name)

        Dim currentSiteState As Boolean = Frame.GetSession(Of DataObjects.Site)("SiteRef").Disabled


        ' The flag is Boolean, so exactly one branch runs: a False flag means the site is active
        ' and the page offers to turn it off.
        If currentSiteState = enabled Then
            Title = "Are you sure you want to turn off Sample Site?"
            cmdTurnSiteOnOff.Text = "I'm sure, turn off this site"
            cmdTurnSiteOnOff.Description = "Disable this site. I don't want to use it anymore."
            cmdTurnSiteOnOff.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.Sites.Images.sites_shield_delete_48x48

        ElseIf currentSiteState = disabled Then
            Title = "Would you like to turn on Sample Site?"
            cmdTurnSiteOnOff.Text = "Yes, turn on this site"
            cmdTurnSiteOnOff.Description = "This site will be activated. All settings have retained thier last known values"
            cmdTurnSiteOnOff.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.Sites.Images.sites_shield_apply_48x48
        End If

    End Sub

    Private Sub cmdTurnSiteOnOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTurnSiteOnOff.Click
        Const disabled As Boolean = True
        Const enabled As Boolean = False

        ' The flag is read again at click time rather than cached from page entry, so each click
        ' inverts whatever the stored state is.
        Dim currentSiteState As Boolean = Frame.GetSession(Of DataObjects.Site)("SiteRef").Disabled

        If currentSiteState = enabled Then
            Frame.GetSession(Of DataObjects.Site)("SiteRef").Disabled = disabled
            ' The site is saved before Finish, so the new flag is stored before the wizard closes.
            Frame.GetSession(Of DataObjects.Site)("SiteRef").Save(False)

            Frame.Finish()

        ElseIf currentSiteState = disabled Then
            Frame.GetSession(Of DataObjects.Site)("SiteRef").Disabled = enabled
            Frame.GetSession(Of DataObjects.Site)("SiteRef").Save(False)

            ' After a site is re-enabled, the wizard continues to SiteSelectModifyAction instead
            ' of finishing.
            Frame.Go(GetType(SiteSelectModifyAction))

        End If
    End Sub
End Class
