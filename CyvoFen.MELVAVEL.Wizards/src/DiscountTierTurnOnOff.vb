''' <summary>
''' Wizard page that switches the session's discount tier between enabled and disabled.
''' WizardPageEnter requires a concept in the session and sets the header, title and button text and
''' image from the tier's Disabled state. A click on the button either enables and saves the tier
''' and goes back to DiscountTierSelectModifyAction, or first saves the sites that
''' DiscountTierSiteSubscription recorded in the shared "htSites" table, then disables and saves the
''' tier and finishes the wizard.
''' </summary>
Public Class DiscountTierTurnOnOff

#Region "Constructors"

#End Region

#Region "Variables"

#End Region

#Region "Properties"

    ''' <summary>
    ''' Gets the Discount Tier from the Wizard Session
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private ReadOnly Property DiscountTier As DataObjects.DiscountTier
        Get
            Return Me.Frame.GetSession(Of DataObjects.DiscountTier)("DiscountTierRef")
        End Get
    End Property

    ''' <summary>
    ''' Hashtable to save what actions were performed
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Property Sites As Hashtable
        Get
            Return Me.Frame.GetSession(Of Collections.Hashtable)("htSites")
        End Get
        Set(ByVal value As Hashtable)
            Me.Frame.WizardSession("htSites") = value
        End Set
    End Property

#End Region

#Region "Methods"

#End Region

#Region "Event Handlers"

    Private Sub DiscountTierTurnOnOff_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub DiscountTierTurnOnOff_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' The concept is only checked for presence; without it the page throws instead of showing.
        If Frame.GetSession(Of DataObjects.Concept)("ConceptRef") IsNot Nothing Then
            If DiscountTier.Disabled Then
                HeaderTitle = String.Format("Turning on '{0}'", DiscountTier.Name)
                Title = String.Format("Would you like to turn on '{0}'?", DiscountTier.Name)
                With cmdTurnDiscountTierOnOff
                    .Text = "Yes, turn on this discount tier"
                    .Description = "Sites can now subscribe to this discount tier. All settings have retained their last known values."
                    .Image = Resources.Discounts.Images.discount_shield_apply_48x48
                End With
            Else
                HeaderTitle = String.Format("Turning off '{0}'", DiscountTier.Name)
                Title = String.Format("Are you sure you want to turn off '{0}'?", DiscountTier.Name)

                With cmdTurnDiscountTierOnOff
                    .Text = "I'm sure, turn off this discount tier"
                    .Description = "Disable this discount tier. I don't want to use it anymore."
                    .Image = Resources.Discounts.Images.discount_shield_delete_48x4
                End With
            End If
        Else
            Throw New NullReferenceException("Missing Concept Reference")
        End If
    End Sub

    Private Sub cmdTurnDiscountTierOnOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTurnDiscountTierOnOff.Click
        With DiscountTier

            If .Disabled Then
                'Turn on the discount tier
                .Disabled = False
                .Save(False)
                Me.Frame.Go(GetType(DiscountTierSelectModifyAction))
            Else
                ' Only DiscountTierSiteSubscription's Load creates this table, so it can be
                ' Nothing, or empty when no sites were reassigned, and then no site is saved.
                If Sites IsNot Nothing AndAlso Sites.Count > 0 Then
                    For Each site As DataObjects.Site In .Sites
                        ' Only the tier's own subscribers that have a recorded entry are saved.
                        ' The object saved is the one from the table, which carries the new tier
                        ' id.
                        If Sites.ContainsKey(site.SiteNumber) Then
                            CType(Sites.Item(site.SiteNumber), DataObjects.Site).Save(False)
                        End If
                    Next
                End If
                'Turn off the discount tier, if anything fails users can just repeat action
                .Disabled = True
                ' The sites are saved before the tier is disabled, so their reassignments are
                ' stored even if this save fails.
                .Save(False)
                Me.Frame.Finish()
            End If
        End With
    End Sub
#End Region

End Class
