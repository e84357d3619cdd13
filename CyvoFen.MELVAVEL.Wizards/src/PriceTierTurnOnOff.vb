' Lets the user turn a price tier on or off from a wizard page, using the tier held in the frame
' session under "PriceTierRef". Each time the page is entered, its title and command button are
' set to match the tier's current Disabled state. Clicking the button flips that state and saves
' the tier. Turning a tier on moves to the PriceTierSelectModifyAction page. Turning it off first
' saves price tiers for matching sites in the session's "htSites" table, then finishes the wizard.
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects

Public Class PriceTierTurnOnOff

    ''' <summary>
    ''' Read from the frame session on every access, so each use returns whatever tier the session
    ''' holds at that moment.
    ''' </summary>
    Private ReadOnly Property PriceTier() As PriceTier
        Get
            Return Me.Frame.GetSession(Of PriceTier)("PriceTierRef")
        End Get
    End Property

    Private Sub PriceTierTurnOnOff_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Dock = Windows.Forms.DockStyle.Fill
    End Sub

    Private Sub PriceTierTurnOnOff_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        ' Text is refreshed on every page entry, not once on load, because the tier's Disabled
        ' state can change between visits to this page.
        SetPropertiesFromResources()
    End Sub

    Private Sub SetPropertiesFromResources()
        If PriceTier.Disabled Then
            Me.Title = String.Format("Would you like to turn on '{0}'?", 
                PriceTier.Name)

            cmdTurnOnOffTier.Text = "Yes, turn on this price tier"
            cmdTurnOnOffTier.Description = "Sites can now subscribe to this price tier. All settings have retained their last know values."
            cmdTurnOnOffTier.Image = Resources.PriceTiers.Images.price_shield_apply_48x48
        Else
            Me.Title = String.Format("Are you sure you want to turn off '{0}'?", 
                PriceTier.Name)

            cmdTurnOnOffTier.Text = "I'm sure, turn off this price tier"
            cmdTurnOnOffTier.Description = "Disable this price tier. I don't want to use it anymore."
            cmdTurnOnOffTier.Image = Resources.PriceTiers.Images.price_shield_delete_48x48
        End If
    End Sub

    Private Sub cmdTurnOnOffTier_Click(sender As Object, e As EventArgs) Handles cmdTurnOnOffTier.Click
        Dim htSites = Me.Frame.GetSession(Of Hashtable)("htSites")
        Dim currentTier = Me.PriceTier
        If currentTier.Disabled Then
            currentTier.Disabled = False
            currentTier.Save()

            Me.Frame.Go(GetType(PriceTierSelectModifyAction))
        Else
            ' Only sites that are both linked to this tier and present in the session table, keyed
            ' by SiteNumber, get SavePriceTiers. The call is made on the table's Site object, not
            ' on the tier's own instance. A missing or empty table skips this step.
            If htSites IsNot Nothing AndAlso htSites.Count > 0 Then
                For Each tierSite As Site In currentTier.Sites
                    If htSites.ContainsKey(tierSite.SiteNumber) Then
                        CType(htSites(tierSite.SiteNumber), Site).SavePriceTiers()
                    End If
                Next
            End If
            ' The tier is marked disabled and saved only after the site saves above have run.
            currentTier.Disabled = True
            currentTier.Save()

            Me.Frame.Finish()
        End If
        currentTier = Nothing
    End Sub

End Class
