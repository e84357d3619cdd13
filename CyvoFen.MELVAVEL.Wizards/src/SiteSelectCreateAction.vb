' Offers two ways to start a new site: blank, or copied from an existing site. The blank path asks
' the concept to create a site, stores it under "SiteRef" and moves to SiteEnterName. The copy
' path sets WizardCopy and moves to SiteSelectSite, the same page the manage path reaches with
' WizardModify, so the session mode is what tells the two cases apart. Loading requires
' "ConceptRef" and disables copying when the concept has no sites.
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects
Imports WizardUtilities

Public Class SiteSelectCreateAction
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region "Load"
    Private Sub SiteSelectCreateAction_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill

        If Me.Frame.WizardSession("ConceptRef") Is Nothing Then Throw New NullReferenceException("You must set the concept reference before loading this wizard")

        ' A count of 0 disables the copy button, because there is nothing to copy from.
        If Me.Frame.GetSession(Of Concept)("ConceptRef") Is Nothing = False Then
            Me.Frame.GetSession(Of Concept)("ConceptRef").LoadSites(False)

            If Me.Frame.GetSession(Of Concept)("ConceptRef").Sites.Count = 0 Then
                cmdCopyExistingSite.Enabled = False
            Else
                cmdCopyExistingSite.Enabled = True
            End If

        End If
    End Sub
#End Region

#Region "Events"
    Private Sub SiteSelectCreateAction_WizardPageEnter(sender As Object, e As PageEventArgs) Handles Me.WizardPageEnter
        ' Titles, images and help are reapplied every time the page is entered, not only once on
        ' load.
        SetPropertiesFromResources()
    End Sub

    ''' <summary>
    ''' The new site goes into the session before navigating, so the following pages, through to the
    ''' save page, work on this same object.
    ''' </summary>
    Private Sub cmdCreateBlankSite_Click(sender As Object, e As EventArgs) Handles cmdCreateBlankSite.Click
        ' Create a blank site
        Me.Frame.WizardSession("SiteRef") = Me.Frame.GetSession(Of Concept)("ConceptRef").CreateSite()
        Me.Frame.Go(GetType(SiteEnterName))
    End Sub
    Private Sub cmdCopyExistingSite_Click(sender As Object, e As EventArgs) Handles cmdCopyExistingSite.Click
        ' Copy an existing site
        Me.Frame.WizardSession("WizardMode") = WizardMode.WizardCopy
        Me.Frame.Go(GetType(SiteSelectSite))
    End Sub
    Private Sub lnkHelpText_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkHelpText.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub
#End Region

#Region "Methods"
    Private Sub SetPropertiesFromResources()
        Me.Title = "How would you like to create your new site?"

        cmdCreateBlankSite.Image = Resources.Sites.Images.sites_add_48x48
        cmdCopyExistingSite.Image = Resources.Sites.Images.sites_search_48x48

        ' The link text must be set first, because the help dialog's title is copied from it.
        lnkHelpText.Text = Resources.Generic.Text.HelpLinkText_WhatShouldIDo

        'Setup help
        Me.Frame.HelpDialog.Title = lnkHelpText.Text
        Me.Frame.HelpDialog.HelpText = Resources.Sites.Text.SitesSelectCreateAction_HelpText
    End Sub
#End Region

End Class
