' Presents the wizard's starting choice for price tier groups, either adding a new group or
' managing existing ones. Its properties read and write shared wizard session keys, and the create
' page uses the same keys, so the pages pass the concept, group, tier and mode to each other
' through the session rather than directly. A "ConceptRef" concept must already be in the session
' before this page is entered. Each button stores whatever the next page needs, then calls
' Frame.Go to move on.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Framework
Imports Cyvofen.MELVAVEL.Wizards.WizardUtilities

<System.ComponentModel.ToolboxItem(False)> _
Public Class PriceTierSelectGroupAction

#Region " Properties "
    ''' <summary>
    ''' The Concept to which the selected Price Tier Group belongs.
    ''' </summary>
    Public ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            ' Read through the typed GetSession helper, while the other properties index
            ' WizardSession directly.
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property
    ''' <summary>
    ''' The Price Tier Group that was selected.
    ''' </summary>
    ''' <returns>Cyvofen.MELVAVEL.DataObjects.PriceTierGroup</returns>
    Public Property PriceTierGroup() As Cyvofen.MELVAVEL.DataObjects.PriceTierGroup
        Get
            ' Holds the group chosen or created for the pages that follow.
            Return Frame.WizardSession("PriceTierGroupRef")
            
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.PriceTierGroup)
            Frame.WizardSession("PriceTierGroupRef") = value
        End Set
    End Property
    ''' <summary>
    ''' The price tier that is being used in the wizard.
    ''' </summary>
    ''' <returns>Cyvofen.MELVAVEL.DataObjects.PriceTier</returns>
    Public Property PriceTier() As Cyvofen.MELVAVEL.DataObjects.PriceTier
        Get
            Return Frame.WizardSession("PriceTierRef")
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.PriceTier)
            Frame.WizardSession("PriceTierRef") = value
        End Set

    End Property
    ''' <summary>
    ''' The current UI mode of the Wizard.
    ''' </summary>
    ''' <returns>WizardMode</returns>
    Public Property WizardMode() As WizardUtilities.WizardMode
        Get
            ' Read by later pages to tell adding, modifying and copying apart.
            Return Frame.WizardSession("WizardMode")
        End Get
        Set(ByVal value As WizardUtilities.WizardMode)
            Frame.WizardSession("WizardMode") = value
        End Set
    End Property

#End Region


    Private Sub PriceTierSelectGroupAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = System.Windows.Forms.DockStyle.Fill
    End Sub

#Region " Wizard Page Methods "

    ''' <summary>
    ''' The labels and the shared Frame.HelpDialog are set again on every entry, because the create
    ''' page puts its own title and help text into the same dialog.
    ''' </summary>
    Private Sub PriceTierSelectGroupAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyClass.WizardPageEnter
        SetPropertiesFromResources()

        ' Managing needs at least one existing group: a count of 0 disables the button, and 1 or
        ' more enables it. This runs on every entry, so a group added on a later page shows up
        ' when the user comes back. It dereferences Concept without a check, so the session must
        ' already hold the concept.
        cmdManagePriceTierGroup.Enabled = Me.Concept.PriceTierGroups.Count > 0

    End Sub

    Private Sub PriceTierSelectGroupAction_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyClass.WizardPageLeave
        ' do nothing
    End Sub

    Private Sub cmdAddPriceTierGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddPriceTierGroup.Click
        ' No mode is set here; the create page sets it according to the option the user picks
        ' there.
        Frame.Go(GetType(PriceTierSelectGroupCreateAction))
    End Sub

    Private Sub cmdManagePriceTierGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManagePriceTierGroup.Click
        ' The mode is written before navigating, so the selection page finds WizardModify in the
        ' session.
        WizardMode = WizardUtilities.WizardMode.WizardModify
        Frame.Go(GetType(PriceTierSelectPriceTierGroup))
    End Sub


    Private Sub linkWhatArePriceTierGroups_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWhatArePriceTierGroups.LinkClicked
        ' Shows the dialog with the title and text set when the page was entered.
        Frame.HelpDialog.Show()
    End Sub

#End Region


#Region " Resource Setting "

    Private Sub SetPropertiesFromResources()
        Title = "What do you want to do?"

        linkWhatArePriceTierGroups.Text = CyvoFen.MELVAVEL.Wizards.Resources.PriceTiers.Text.PriceTiersSelectAction_HelpTextLink
        ' The dialog title mirrors the link text, so both read the same.
        Frame.HelpDialog.Title = linkWhatArePriceTierGroups.Text
        Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.PriceTiers.Text.PriceTiersSelectAction_HelpText

        cmdAddPriceTierGroup.Image = CyvoFen.MELVAVEL.Wizards.Resources.PriceTiers.Images.price_add_48x48
        cmdManagePriceTierGroup.Image = CyvoFen.MELVAVEL.Wizards.Resources.PriceTiers.Images.price_settings_48x48

    End Sub

#End Region


End Class
