' The second step of creating a tax rate tier, where the user chooses between a blank tier and a
' copy of an existing one. Load checks for the "ConceptRef" session entry, reloads its tiers and
' enables copying only when tiers exist. The blank path sets WizardAdd, creates a tier through the
' concept, stores it under "TaxRateTierRef" and moves to the name entry page. The copy path sets
' WizardCopy and opens the same tier selection page that the modify path uses. Each page entry
' sets the title and images and points the frame's shared help dialog at this page's text.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports TorreTo.Shell

Public Class TaxRateTierSelectCreateAction
    Inherits SegoeUIWizardPage

    Private Sub TaxRateTierSelectCreateAction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        If Me.Frame.GetSession(Of Concept)("ConceptRef") IsNot Nothing Then

            Me.Frame.GetSession(Of Concept)("ConceptRef").LoadTaxRateTiers(False)

            ' Copying needs a source tier, so with zero loaded tiers the copy button is disabled.
            If Me.Frame.GetSession(Of Concept)("ConceptRef").TaxRateTiers.Count = 0 Then
                Me.cmdCopyFromExisting.Enabled = False
            Else
                Me.cmdCopyFromExisting.Enabled = True
            End If

        Else
            Throw New System.NullReferenceException("You must set the concept reference before loading this wizard")
        End If

    End Sub

    Private Sub TaxRateTierSelectCreateAction_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        SetPropertiesFromResources()
    End Sub

#Region "Navigation Buttons"

    Private Sub cmdCreateBlankTaxRateTier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateBlankTaxRateTier.Click
        ' The mode is written before the tier is created and before navigation, so later pages can
        ' tell a new tier from a copied or modified one.
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardAdd
        ' The newly created tier is kept in the session so that the pages that follow work on this
        ' same object.
        Me.Frame.WizardSession("TaxRateTierRef") = Me.Frame.GetSession(Of Concept)("ConceptRef").CreateTaxRateTier(False)
        Me.Frame.Go(GetType(TaxRateTierEnterName))
    End Sub

    Private Sub cmdCopyExistingTaxRateTier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyFromExisting.Click
        ' No tier reference is stored here; the source tier is chosen on the selection page.
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardCopy
        Me.Frame.Go(GetType(TaxRateTierSelectTaxRateTier))
    End Sub

#End Region

#Region "Help Events"

    Private Sub linkWhatShouldIDo_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWhatShouldIDo.LinkClicked
        ' The dialog shows the title and text assigned in SetPropertiesFromResources on page
        ' entry.
        Me.Frame.HelpDialog.Show()
    End Sub

#End Region

#Region "Private Methods"

    Private Sub SetPropertiesFromResources()
        Me.Title = "How would you like to create your new tax rate tier?"

        Me.cmdCreateBlankTaxRateTier.Image = Resources.Taxes.Images.tax_add_48x48
        Me.cmdCopyFromExisting.Image = Resources.Taxes.Images.tax_search_48x48
        Me.linkWhatShouldIDo.Text = Resources.Generic.Text.HelpLinkText_WhatShouldIDo
        ' The help dialog belongs to the frame and is shared between pages, so resetting its title
        ' and text on every entry keeps them matched to this page.
        Me.Frame.HelpDialog.Title = linkWhatShouldIDo.Text
        Me.Frame.HelpDialog.HelpText = Resources.Taxes.Text.TaxTierSelectCreateAction_HelpText
    End Sub

#End Region

End Class
