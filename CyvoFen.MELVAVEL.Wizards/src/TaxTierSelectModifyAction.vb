Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

''' <summary>
''' What to do with the chosen tax tier: change its settings, move its sites to another tier, or
''' turn it on or off.
''' </summary>
Public Class TaxTierSelectModifyAction

    Private ReadOnly Property TaxTier() As TaxTier
        Get
            Return Me.Frame.GetSession(Of TaxTier)("TaxTierRef")
        End Get
    End Property

    Private Sub TaxTierSelectModifyAction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub TaxTierSelectModifyAction_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        Me.Title = String.Format("What would you like to do with '{0}'?", Me.TaxTier.Name)
        Me.cmdChangeSettings.Image = Resources.Taxes.Images.tax_settings_48x48
        Me.cmdChangeSubscriptions.Image = Resources.Taxes.Images.tax_multidb_48x48
        If Me.TaxTier.Disabled Then
            Me.cmdTurnOnOff.Text = "Turn on this tax tier"
            Me.cmdTurnOnOff.Description = "Enable this tax tier."
            Me.cmdTurnOnOff.Image = Resources.Taxes.Images.tax_shield_apply_48x48
        Else
            Me.cmdTurnOnOff.Text = "Turn off this tax tier"
            Me.cmdTurnOnOff.Description = "Disable this tax tier."
            Me.cmdTurnOnOff.Image = Resources.Taxes.Images.tax_shield_delete_48x48
        End If
        Me.cmdChangeSubscriptions.Enabled = Me.TaxTier.Sites.Count > 0
    End Sub

    Private Sub cmdChangeSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdChangeSettings.Click
        Me.Frame.WizardSession("ViewSubscriptionPage") = False
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardModify
        Me.Frame.Go(GetType(TaxTierEnterName))
    End Sub

    Private Sub cmdChangeSubscriptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdChangeSubscriptions.Click
        Me.Frame.WizardSession("ViewSubscriptionPage") = True
        Me.Frame.Go(GetType(TaxTierSiteSubscription))
    End Sub

    ''' <summary>
    ''' A tier with sites goes through the subscription page first, to move them; one without
    ''' sites goes straight to the on/off page.
    ''' </summary>
    Private Sub cmdTurnOnOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTurnOnOff.Click
        Me.Frame.WizardSession("ViewSubscriptionPage") = False
        If Me.TaxTier.Sites.Count > 0 Then
            Me.Frame.Go(GetType(TaxTierSiteSubscription))
        Else
            Me.Frame.Go(GetType(TaxTierTurnOnOff))
        End If
    End Sub

End Class
