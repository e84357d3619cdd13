Imports System.ComponentModel
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

''' <summary>
''' Offers three actions on the tier held in the wizard session under "TaxRateTierRef": edit
''' settings, change site subscriptions, or turn it on or off.
''' </summary>
Public Class TaxRateTierSelectModifyAction
    Inherits SegoeUIWizardPage

    Private ReadOnly Property TaxRateTier() As TaxRateTier
        Get
            ' Read from the session on every access, so each check below sees whatever tier the
            ' session holds at that moment.
            Return Frame.GetSession(Of TaxRateTier)("TaxRateTierRef")
        End Get
    End Property

    Private Sub TaxRateTierSelectModifyAction_Load(ByVal sender As Object, _
                                ByVal e As System.EventArgs) _
                                Handles MyBase.Load
        'Initialize the page and set the dock mode.
        Me.Dock = DockStyle.Fill

    End Sub

    Private Sub TaxRateTierSelectModifyAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()

        ' Runs on every page entry, before the Sites count below is read.
        Frame.GetSession(Of Concept)("ConceptRef").LoadTaxRateTiers(False)


        'We only want to enable the button if this tax rate tier actually subscribes at least one site 
        'The user shouldn't be able to change the sites subscription never had any sites tied to it 
        cmdChangeSubscription.Enabled = TaxRateTier.Sites.Count > 0

    End Sub

    Private Sub cmdChangeSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeSettings.Click
        Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardModify
        Frame.WizardSession("ViewSubscriptionPage") = False
        Frame.Go(GetType(TaxRateTierEnterName))
    End Sub

    Private Sub cmdChangeSubscription_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeSubscription.Click
        Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardModify
        ' True only on this path; the turn-off path sends False to the same page.
        Frame.WizardSession("ViewSubscriptionPage") = True
        Frame.Go(GetType(TaxRateTierSiteSubscription))
    End Sub

    ''' <summary>
    ''' One button serves both turning on and turning off, so this check runs in either state.
    ''' </summary>
    Private Sub cmdTurnOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTurnOnOff.Click

        'If the tax rate tier currently has sites then we need to have the user remove them first
        'before disabling it
        If TaxRateTier.Sites.Count > 0 Then
            Frame.WizardSession("ViewSubscriptionPage") = False
            Frame.Go(GetType(TaxRateTierSiteSubscription))
            Return
        End If

        ' Reached only when no site is subscribed to the tier.
        Frame.Go(GetType(TaxRateTierTurnOnOff))

    End Sub


    Private Sub SetPropertiesFromResources()

        Title = String.Format("What do you want to do with '{0}'?", TaxRateTier.Name)

        'Set Buttons images
        cmdChangeSettings.Image = Resources.Taxes.Images.tax_settings_48x48

        cmdChangeSubscription.Image = Resources.Taxes.Images.tax_multidb_48x48

        ' The button's wording and image are rebuilt on each entry, following the tier's current
        ' Disabled state.
        If TaxRateTier.Disabled Then
            cmdTurnOnOff.Text = "Turn it On"
            cmdTurnOnOff.Description = "Enable this tax rate tier"

            cmdTurnOnOff.Image = Resources.Taxes.Images.tax_shield_apply_48x48
        Else
            cmdTurnOnOff.Text = "Turn it off"
            cmdTurnOnOff.Description = "Disable this tax rate tier."
            cmdTurnOnOff.Image = Resources.Taxes.Images.tax_shield_delete_48x48
        End If

    End Sub

End Class
