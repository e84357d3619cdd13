' Wizard page offering the edit actions for the price tier held in the session: change everything,
' change item prices, change site subscriptions, or turn it on or off. Entering the page titles it
' with the tier's name, reloads the group's tiers, and enables the prices button only when the
' concept has items for the group. Each button writes WizardMode and ViewSubscriptionPage straight
' into the frame's WizardSession before navigating. The on/off button picks its target by whether
' the tier has sites.
Partial Public Class PriceTierSelectModifyAction
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region " Wizard Session Properties "
    Public ReadOnly Property [Concept] As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
    End Property

    Public Property PriceTierGroup As Cyvofen.MELVAVEL.DataObjects.PriceTierGroup
        Get
            Return CType(Frame.WizardSession("PriceTierGroupRef"), Cyvofen.MELVAVEL.DataObjects.PriceTierGroup)
        End Get
        Set(value As Cyvofen.MELVAVEL.DataObjects.PriceTierGroup)
            Frame.WizardSession("PriceTierGroupRef") = value
        End Set
    End Property

    Public Property PriceTier As Cyvofen.MELVAVEL.DataObjects.PriceTier
        Get
            Return CType(Frame.WizardSession("PriceTierRef"), Cyvofen.MELVAVEL.DataObjects.PriceTier)
        End Get
        Set(value As Cyvofen.MELVAVEL.DataObjects.PriceTier)
            Frame.WizardSession("PriceTierRef") = value
        End Set
    End Property

    ''' <summary>
    ''' The click handlers write the "WizardMode" key directly rather than through this property,
    ''' but both use the same session entry.
    ''' </summary>
    Public Property WizardMode As WizardUtilities.WizardMode
        Get
            Return CType(Frame.WizardSession("WizardMode"), WizardUtilities.WizardMode)
        End Get
        Set(value As WizardUtilities.WizardMode)
            Frame.WizardSession("WizardMode") = value
        End Set
    End Property

#End Region

    Private Sub PriceTierSelectModifyAction_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' PriceTierGroup and PriceTier must both be in the session beforehand, because the title reads
    ''' the tier's Name and the item count is taken for the group.
    ''' </summary>
    Private Sub PriceTierSelectModifyAction_WizardPageEnter(sender As Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        SetPropertiesFromResources()
        PriceTierGroup.LoadPriceTiers(False)
        ' The button is enabled only when the group has items to price. For example, a Count of 3
        ' enables it and a Count of 0 disables it.
        cmdChangePrices.Enabled = Concept.GetItems(PriceTierGroup).Count > 0
    End Sub

    Private Sub cmdChangeAll_Click(sender As Object, e As EventArgs) Handles cmdChangeAll.Click
        Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardModify
        Frame.WizardSession("ViewSubscriptionPage") = False
        Frame.Go(GetType(PriceTierEnterName))
    End Sub

    Private Sub cmdChangePrices_Click(sender As Object, e As EventArgs) Handles cmdChangePrices.Click
        Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardModify
        Frame.WizardSession("ViewSubscriptionPage") = False
        Frame.Go(GetType(PriceTierEnterItemPrices))
    End Sub

    Private Sub cmdChangeSubscription_Click(sender As Object, e As EventArgs) Handles cmdChangeSubscription.Click
        Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardModify
        ' This handler and the on/off handler both go to PriceTierSelectSiteSubscription, and this
        ' True value is what separates the subscription-edit visit from the on/off visit, which
        ' stores False.
        Frame.WizardSession("ViewSubscriptionPage") = True
        Frame.Go(GetType(PriceTierSelectSiteSubscription))
    End Sub

    Private Sub cmdTurnOnOff_Click(sender As Object, e As EventArgs) Handles cmdTurnOnOff.Click
        ' A tier with one or more sites is switched per site on the subscription page, while a
        ' tier with no sites goes straight to PriceTierTurnOnOff.
        If PriceTier.Sites.Count > 0 Then
            Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardModify
            Frame.WizardSession("ViewSubscriptionPage") = False
            Frame.Go(GetType(PriceTierSelectSiteSubscription))
        Else
            ' No session keys are written on this path, so WizardMode and ViewSubscriptionPage
            ' keep whatever values they already hold.
            Frame.Go(GetType(PriceTierTurnOnOff))
        End If
    End Sub

#Region " Methods "
    Private Sub SetPropertiesFromResources()
        Me.Title = String.Format("What do you want to do with '{0}'?", PriceTier.Name)
        cmdChangeAll.Image = Resources.PriceTiers.Images.price_settings_48x48
        cmdChangePrices.Image = Resources.PriceTiers.Images.price_right_48x48
        cmdChangeSubscription.Image = Resources.PriceTiers.Images.price_multidb_48x48

        ' Text, description and image follow the current Disabled state, so the button always
        ' offers the opposite action. Because this runs on every page entry, the label is rebuilt
        ' each time.
        If PriceTier.Disabled Then
            cmdTurnOnOff.Text = "Turn it on"
            cmdTurnOnOff.Description = "Enable this price tier."
            cmdTurnOnOff.Image = Resources.PriceTiers.Images.price_shield_apply_48x48
        Else
            cmdTurnOnOff.Text = "Turn it off"
            cmdTurnOnOff.Description = "Disable this price tier."
            cmdTurnOnOff.Image = Resources.PriceTiers.Images.price_shield_delete_48x48
        End If
    End Sub
#End Region

End Class
