' Offers a wizard page where the user either creates a blank price tier or copies one from the
' current price tier group. All state lives in Frame.WizardSession under the keys ConceptRef,
' PriceTierGroupRef, PriceTierRef, WizardMode and NewPriceTiers, so earlier pages must store the
' group before this page loads. Load reads the group's tiers and enables copying only when at
' least one exists. Each button records a WizardMode for the pages that follow, and the blank path
' also stores the new tier before navigating.
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell

<System.ComponentModel.ToolboxItem(False)> _
Public Class PriceTierSelectCreateAction

#Region "Public Properties"
    Public ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Public Property PriceTierGroup() As PriceTierGroup
        Get
            Return CType(Frame.WizardSession("PriceTierGroupRef"), PriceTierGroup)
        End Get
        Set(ByVal value As PriceTierGroup)
            Frame.WizardSession("PriceTierGroupRef") = value
        End Set
    End Property

    Public Property PriceTier() As PriceTier
        Get
            Return CType(Frame.WizardSession("PriceTierRef"), PriceTier)
        End Get
        Set(ByVal value As PriceTier)
            Frame.WizardSession("PriceTierRef") = value
        End Set
    End Property

    Public Property WizardMode() As WizardUtilities.WizardMode
        Get
            ' The session stores the enum; CInt turns it back into its integer value, which VB
            ' then converts implicitly to the return type.
            Return CInt(Frame.WizardSession("WizardMode"))
        End Get
        Set(ByVal value As WizardUtilities.WizardMode)
            Frame.WizardSession("WizardMode") = value
        End Set
    End Property

    Private Property NewPriceTiers() As Hashtable
        Get
            Return Frame.GetSession(Of Hashtable)("NewPriceTiers")
        End Get
        Set(ByVal value As Hashtable)
            Frame.WizardSession("NewPriceTiers") = value
        End Set
    End Property
#End Region

#Region "Events"
    Private Sub PriceTierSelectCreateAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dock = DockStyle.Fill

        ' A group is a precondition here. Without one, the page cannot enable or disable copying,
        ' so loading fails with an exception.
        If Not PriceTierGroup Is Nothing Then
            PriceTierGroup.LoadPriceTiers(False)

            ' A group with zero tiers has nothing to copy from, so only the blank option stays
            ' usable.
            cmdCopyFromExisting.Enabled = (PriceTierGroup.PriceTiers.Count > 0)
        Else
            Throw New NullReferenceException("You must set the price tier group reference before loading this wizard")
        End If
    End Sub

    Private Sub PriceTierSelectCreateAction_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
    End Sub

    Private Sub cmdCreateBlankPriceTier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateBlankPriceTier.Click
        PriceTier = New PriceTier("New Price Tier")
        PriceTier.Description = "New Price Tier"
        ' The ID has to be set before either Add call, because NewPriceTiers is keyed by it.
        PriceTier.ID = Guid.NewGuid
        ' The tier joins the group before it has a real name, and it becomes the current PriceTier
        ' that the name-entry page works on.
        PriceTierGroup.PriceTiers.Add(PriceTier)

        'track which price tiers are new
        NewPriceTiers.Add(PriceTier.ID, PriceTier)

        WizardMode = Wizards.WizardUtilities.WizardMode.WizardAdd
        Frame.Go(GetType(PriceTierEnterName))
    End Sub

    Private Sub cmdCopyExistingPriceTier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyFromExisting.Click
        ' No tier is chosen here; the selection page that follows picks the source tier under copy
        ' mode.
        WizardMode = Wizards.WizardUtilities.WizardMode.WizardCopy
        Frame.Go(GetType(PriceTierSelectPriceTier))
    End Sub

    Private Sub lnkHelptext_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelptext.LinkClicked
        Frame.HelpDialog.Show()
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' This runs on every page entry, not once at load, because the help dialog belongs to the
    ''' shared Frame and other pages overwrite its title and text.
    ''' </summary>
    Private Sub SetPropertiesFromResources()
        Title = "How would you like to create your new price tier?"
        lnkHelptext.Text = Resources.Generic.Text.HelpLinkText_WhatShouldIDo
        Frame.HelpDialog.Title = lnkHelptext.Text
        Frame.HelpDialog.HelpText = Resources.PriceTiers.Text.PriceTierSelectCreateAction_HelpText

        cmdCreateBlankPriceTier.Image = Resources.PriceTiers.Images.price_add_48x48
        cmdCopyFromExisting.Image = Resources.PriceTiers.Images.price_search_48x48
    End Sub
#End Region

End Class
