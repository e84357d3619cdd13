' Serves as the site wizard's starting choice: add a new site or manage an existing one. Loading
' requires a concept under "ConceptRef" and loads that concept's sites. Add goes to
' SiteSelectCreateAction. Manage first writes WizardModify into the session and then goes to
' SiteSelectSite, which that page can read back.
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects
Imports WizardUtilities

Public Class SiteSelectAction
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region "Load"
    Private Sub SiteSelectAction_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill

        ' Fails fast if the caller opened the wizard without storing a concept.
        If Me.Frame.WizardSession("ConceptRef") Is Nothing Then Throw New NullReferenceException("You must set the concept reference before loading this wizard")

        If Me.Frame.GetSession(Of Concept)("ConceptRef") Is Nothing = False Then
            Me.Frame.GetSession(Of Concept)("ConceptRef").LoadSites(False)

            ' Manage is usable only when the concept has at least one site: a count of 0 disables
            ' it and a count of 3 enables it.
            If Me.Frame.GetSession(Of Concept)("ConceptRef").Sites.Count = 0 Then
                cmdManageSite.Enabled = False
            Else
                cmdManageSite.Enabled = True
            End If

        End If
    End Sub
#End Region

#Region "Events"
    Private Sub SiteSelectAction_WizardPageEnter(sender As Object, e As PageEventArgs) Handles Me.WizardPageEnter
        Me.Title = "What do you want to do?"

        cmdAddSite.Image = Resources.Sites.Images.sites_add_48x48
        cmdManageSite.Image = Resources.Sites.Images.sites_settings_48x48

        'Setup help
        Me.Frame.HelpDialog.Title = lnkHelpText.Text
        Me.Frame.HelpDialog.HelpText = Resources.Sites.Text.SiteSelectAction_HelpText
    End Sub

    Private Sub cmdAddSite_Click(sender As Object, e As EventArgs) Handles cmdAddSite.Click
        Me.Frame.Go(GetType(SiteSelectCreateAction))
    End Sub
    Private Sub cmdManageSite_Click(sender As Object, e As EventArgs) Handles cmdManageSite.Click
        ' The mode is written before Go so that it is already in the session when the next page
        ' runs.
        Me.Frame.WizardSession("WizardMode") = WizardMode.WizardModify
        Me.Frame.Go(GetType(SiteSelectSite))
    End Sub
    Private Sub lnkHelpText_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkHelpText.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub
#End Region

End Class
