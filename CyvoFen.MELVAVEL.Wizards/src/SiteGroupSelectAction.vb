Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.DataObjects

''' <summary>
''' First page: choose to add a site group or manage an existing one.
''' </summary>
Public Class SiteGroupSelectAction

    ''' <summary>
    ''' Loads up the base page for this wizard
    ''' </summary>
    ''' <param name="sender">Determines the sender address</param>
    ''' <param name="e">Determines the event arguments</param>
    Private Sub SiteGroupSelectAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub SiteGroupSelectAction_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()

        ' Checked on every entry rather than at load, so the button follows the current group
        ' count. With no groups there is nothing to manage. Groups are read as already loaded;
        ' this page does not load them.
        If Me.Frame.GetSession(Of Concept)("ConceptRef").Groups.Count = 0 Then
            cmdManageSiteGroup.Enabled = False
        Else
            cmdManageSiteGroup.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Loads up the page that asks how to create the site group
    ''' </summary>
    ''' <param name="sender">Determines the sender address</param>
    ''' <param name="e">Determines the event arguments</param>
    Private Sub cmdAddSiteGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddSiteGroup.Click

        ' WizardMode is not set here; the next page sets it for each create choice.
        Me.Frame.Go(GetType(SiteGroupSelectCreateAction))

    End Sub

    ''' <summary>
    ''' Loads up the select site group to manage page
    ''' </summary>
    ''' <param name="sender">Determines the sender address</param>
    ''' <param name="e">Determines the event arguments</param>
    Private Sub cmdManageSiteGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManageSiteGroup.Click

        ' Set before Go so the selection page, which the copy path also uses, gets WizardModify
        ' rather than WizardCopy.
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardModify
        Me.Frame.Go(GetType(SiteGroupSelectSiteGroup))

    End Sub ' cmdManageSiteGroup_Click

    ''' <summary>
    ''' Opens the help dialog for guidance on this topic
    ''' </summary>
    ''' <param name="sender">Determines the sender address</param>
    ''' <param name="e">Determines the event arguments</param>
    Private Sub linkWhatAreSiteGroups_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWhatAreSiteGroups.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub ' linkWhatAreSiteGroups_LinkClicked

    ''' <summary>
    ''' Sets up the page title, images and help text
    ''' </summary>
    Private Sub SetPropertiesFromResources()

        Me.Title = "What do you want to do?"

        cmdAddSiteGroup.Image = Resources.SiteGroup.Images.group_add_48x48
        cmdManageSiteGroup.Image = Resources.SiteGroup.Images.group_settings_48x48

        ' The help dialog belongs to the frame and is shared across pages, so each page resets its
        ' title and text on entry.
        Me.Frame.HelpDialog.Title = linkWhatAreSiteGroups.Text
        Me.Frame.HelpDialog.HelpText = Resources.SiteGroup.Text.SiteGroupSelectAction_HelpText
    End Sub ' SetPropertiesFromResources

End Class ' SiteGroupSelectAction
