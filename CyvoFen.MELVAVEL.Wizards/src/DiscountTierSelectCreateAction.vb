' Offers two ways to create a discount tier for the concept under "ConceptRef": start blank or
' copy an existing tier. Load requires that concept and enables copying only when it already has
' tiers. Each button writes the wizard mode and the "ViewSubscriptionPage" flag into the shared
' wizard session before moving on. The blank path also creates the tier and stores it under
' "DiscountTierRef".
Imports TorreTo.Shell

Public Class DiscountTierSelectCreateAction

    Private Sub DiscountTierSelectCreateAction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        ' Without a session concept the page throws instead of showing, since both buttons rely on
        ' it.
        If Not Me.Frame.GetSession(Of DataObjects.Concept)("ConceptRef") Is Nothing Then
            Me.Frame.GetSession(Of DataObjects.Concept)("ConceptRef").LoadDiscountTiers(False)
            ' Copying needs a source tier, so an empty tier list disables the copy button.
            If Me.Frame.GetSession(Of DataObjects.Concept)("ConceptRef").DiscountTiers.Count = 0 Then
                Me.cmdCopyFromExisting.Enabled = False
            Else
                Me.cmdCopyFromExisting.Enabled = True
            End If
        Else
            Throw New NullReferenceException("You must set the concept reference before loading this wizard")
        End If

    End Sub

    Private Sub DiscountTierSelectCreateAction_WizardPageEnter(ByVal sender As Object, ByVal e As Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.SetPropertiesFromResources()

    End Sub


    Private Sub cmdCreateBlankDiscountTier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCreateBlankDiscountTier.Click
        ' The tier is created from the session concept and stored in the session before
        ' navigating, so it exists before any name is entered.
        Me.Frame.WizardSession("DiscountTierRef") = Me.Frame.GetSession(Of DataObjects.Concept)(
                                                                                     "ConceptRef").CreateDiscountTier(False)
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardAdd


        ' The blank path sets this flag to False, whereas the copy path sets it to True.
        Me.Frame.WizardSession("ViewSubscriptionPage") = False

        Me.Frame.Go(GetType(DiscountTierEnterName))

    End Sub

    Private Sub cmdCopyExistingDiscountTier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCopyFromExisting.Click

        ' No tier is created here. Copying goes to the same tier-selection page as managing does,
        ' and only the stored mode tells the two apart.
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardCopy
        Me.Frame.WizardSession("ViewSubscriptionPage") = True
        Me.Frame.Go(GetType(DiscountTierSelectDiscountTier))

    End Sub

    Private Sub linkWhatShouldIDo_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWhatShouldIDo.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub


#Region "Private Methods"

    Private Sub SetPropertiesFromResources()
        'Set Default values

        'Where am I?
        Me.Title = "How would you like to create your new discount tier?"

        'Help link
        Me.linkWhatShouldIDo.Text = Resources.Generic.Text.HelpLinkText_WhatShouldIDo

        'Help dialog properties
        Me.Frame.HelpDialog.Title = Me.linkWhatShouldIDo.Text
        Me.Frame.HelpDialog.HelpText = Resources.Discounts.Text.DiscountSelectCreateAction_HelpText

        'Set buttons
        Me.cmdCreateBlankDiscountTier.Image = Resources.Discounts.Images.discount_add_48x48
        Me.cmdCopyFromExisting.Image = Resources.Discounts.Images.discount_search_48x48


    End Sub

#End Region

End Class
