' First choice page of the price tier wizard, which routes the user to either add tiers or turn a
' tier off. The choice is recorded in session keys that later pages read: a fresh "NewPriceTiers"
' table for adding, and "TurnOffTier" for turning off. On load, the default next page depends on
' whether the session's group already has tiers.
Imports TorreTo.Shell.Wizard

Public Class PriceTierSelectAction

    Public Property PriceTier() As Cyvofen.MELVAVEL.DataObjects.PriceTier
        Get
            Return CType(Me.Frame.WizardSession("PriceTierRef"), Cyvofen.MELVAVEL.DataObjects.PriceTier)
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.PriceTier)
            Me.Frame.WizardSession("PriceTierRef") = value
        End Set
    End Property

    Public Property TurnOffTier() As Boolean
        Get
            Try
                ' Falls back to False if the stored value cannot be converted to Boolean.
                Return CType(Me.Frame.WizardSession("TurnOffTier"), Boolean)
            Catch ex As Exception
                Return False
            End Try
        End Get
        Set(value As Boolean)
            Me.Frame.WizardSession("TurnOffTier") = value
        End Set
    End Property


#Region "Event Handlers"

    Private Sub PriceTierSelectAction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill

        Dim pg As Cyvofen.MELVAVEL.DataObjects.PriceTierGroup
        pg = Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.PriceTierGroup)("PriceTierGroupRef")
        ' A group with no tiers gets no default next page; otherwise the subscription page becomes
        ' next, and a session flag marks that it should be viewed.
        If pg.PriceTiers.Count = 0 Then
            Me.NextPage = Nothing
        Else
            Me.Frame.WizardSession("ViewSubscriptionPage") = True
            Me.NextPage = GetType(PriceTierSelectSiteSubscription)
        End If

    End Sub

    Private Sub PriceTierSelectAction_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
        ' Reset on every entry, so backing out of the turn-off path does not leave the flag set
        ' for later pages.
        TurnOffTier = False
    End Sub

    Private Sub cmdAddPriceTier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddPriceTier.Click
        ' Replaces any earlier table, so the save page only sees tiers created after this click.
        Me.Frame.WizardSession("NewPriceTiers") = New Hashtable
        Me.Frame.Go(GetType(PriceTierSelectCreateAction))
    End Sub

    Private Sub cmdTurnOnOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTurnOnOff.Click
        ' Set before navigating so the tier selection page can read it.
        TurnOffTier = True
        Me.Frame.Go(GetType(PriceTierSelectPriceTier))
    End Sub

    Private Sub linkWhatArePriceTiers_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWhatArePriceTiers.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

#End Region

#Region "Page Methods"
    Private Sub SetPropertiesFromResources()
        Me.Title = "What do you want to do?"
        linkWhatArePriceTiers.Text = CyvoFen.MELVAVEL.Wizards.Resources.PriceTiers.Text.PriceTiersSelectAction_HelpTextLink
        Me.Frame.HelpDialog.Title = linkWhatArePriceTiers.Text
        Me.Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.PriceTiers.Text.PriceTiersSelectAction_HelpText
        cmdAddPriceTier.Image = CyvoFen.MELVAVEL.Wizards.Resources.PriceTiers.Images.price_add_48x48
        cmdTurnOnOff.Image = CyvoFen.MELVAVEL.Wizards.Resources.PriceTiers.Images.price_shield_delete_48x48
    End Sub

#End Region

End Class
