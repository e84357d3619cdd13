' Offers three actions for the discount tier stored in the wizard session under "DiscountTierRef":
' changing its settings, changing its site subscriptions, or turning it on or off. On entry the
' page relabels itself for that tier and reloads the concept's tiers. It enables the subscriptions
' button only when the tier has sites. Each button writes "ViewSubscriptionPage" before
' navigating, and only the subscriptions button sets it to True.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard


Public Class DiscountTierSelectModifyAction
    Inherits SegoeUIWizardPage

    ''' <summary>
    ''' Read from the session on every access, so it reflects whatever the selection page last
    ''' stored.
    ''' </summary>
    Private ReadOnly Property DiscountTier() As DiscountTier
        Get
            Return Me.Frame.GetSession(Of DiscountTier)("DiscountTierRef")
        End Get
    End Property


    Private Sub DiscountTierSelectModifyAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub
    Private Sub DiscountTierSelectModifyAction_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
        Me.Frame.GetSession(Of Concept)("ConceptRef").LoadDiscountTiers(False)
        Me.cmdChangeSubscriptions.Enabled = Me.DiscountTier.Sites.Count > 0
    End Sub

    Private Sub cmdChangeSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeSettings.Click
        Me.Frame.WizardSession("ViewSubscriptionPage") = False
        Me.Frame.Go(GetType(DiscountTierEnterName))
    End Sub

    Private Sub cmdChangeSubscriptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeSubscriptions.Click
        Me.Frame.WizardSession("ViewSubscriptionPage") = True
        Me.Frame.Go(GetType(DiscountTierSiteSubscription))
    End Sub

    ''' <summary>
    ''' Handles the turn on/off button in both directions. A tier with sites goes through the
    ''' subscription page first, while one without sites goes straight to the toggle page.
    ''' </summary>
    Private Sub cmdTurnOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTurnOnOff.Click
        Me.Frame.WizardSession("ViewSubscriptionPage") = False
        If Me.DiscountTier.Sites.Count > 0 Then
            Me.Frame.Go(GetType(DiscountTierSiteSubscription))
        Else
            Me.Frame.Go(GetType(DiscountTierTurnOnOff))
        End If
    End Sub
    Private Sub SetPropertiesFromResources()
        Me.Title = String.Format("What would you like to do with '{0}'?", Me.DiscountTier.Name)
        Me.cmdChangeSettings.Image = Resources.Discounts.Images.discount_settings_48x48
        Me.cmdChangeSubscriptions.Image = Resources.Discounts.Images.discount_multidb_48x48
        ' The labels and icon follow the tier's current Disabled state, so the same button offers
        ' to turn an enabled tier off and a disabled tier on.
        If Me.DiscountTier.Disabled Then
            Me.cmdTurnOnOff.Text = "Turn on this discount tier"
            Me.cmdTurnOnOff.Description = "Enable this discount tier"
            Me.cmdTurnOnOff.Image = Resources.Discounts.Images.discount_shield_apply_48x48
        Else
            Me.cmdTurnOnOff.Text = "Turn off this discount tier"
            Me.cmdTurnOnOff.Description = "Disable this discount tier."
            Me.cmdTurnOnOff.Image = Resources.Discounts.Images.discount_shield_delete_48x4
        End If
    End Sub
End Class
