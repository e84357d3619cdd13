''' <summary>
''' Start a blank tax tier or copy an existing one. Load throws without "ConceptRef" in the session.
''' </summary>
Public Class TaxTierSelectCreateAction

    Private Sub TaxTierSelectCreateAction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        Dim concept As DataObjects.Concept = Me.Frame.GetSession(Of DataObjects.Concept)("ConceptRef")
        ' Like the first page, loading fails unless "ConceptRef" is set in the session.
        If concept Is Nothing Then Throw New NullReferenceException("You must set the concept reference before loading this wizard")
        concept.LoadTaxTiers(False)
        ' Copying is offered only when the concept already has a tier to copy from.
        Me.cmdCopyFromExisting.Enabled = concept.TaxTiers.Count > 0
    End Sub

    Private Sub TaxTierSelectCreateAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.Title = "How would you like to create your new tax tier?"
        Me.linkWhatShouldIDo.Text = Resources.Generic.Text.HelpLinkText_WhatShouldIDo
        Me.Frame.HelpDialog.Title = Me.linkWhatShouldIDo.Text
        Me.Frame.HelpDialog.HelpText = Resources.Taxes.Text.TaxTierSelectCreateAction_HelpText
        Me.cmdCreateBlankTaxTier.Image = Resources.Taxes.Images.tax_add_48x48
        Me.cmdCopyFromExisting.Image = Resources.Taxes.Images.tax_search_48x48
    End Sub

    Private Sub cmdCreateBlankTaxTier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCreateBlankTaxTier.Click
        ' The new blank tier is stored as "TaxTierRef"; every later page reads the tier it edits
        ' from that session key.
        Me.Frame.WizardSession("TaxTierRef") = Me.Frame.GetSession(Of DataObjects.Concept)("ConceptRef").CreateTaxTier(False)
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardAdd
        ' False makes the menu tax codes page lead straight to the save page instead of the
        ' subscription page.
        Me.Frame.WizardSession("ViewSubscriptionPage") = False
        Me.Frame.Go(GetType(TaxTierEnterName))
    End Sub

    Private Sub cmdCopyFromExisting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCopyFromExisting.Click
        ' The tier to copy is chosen on the selection page, which makes the copy.
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardCopy
        ' True sends a copied tier through the subscription page after the menu tax codes page,
        ' before saving.
        Me.Frame.WizardSession("ViewSubscriptionPage") = True
        Me.Frame.Go(GetType(TaxTierSelectTaxTier))
    End Sub

    ''' <summary>
    ''' Shows the help text that the enter handler loaded into the frame's help dialog.
    ''' </summary>
    Private Sub linkWhatShouldIDo_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWhatShouldIDo.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

End Class
