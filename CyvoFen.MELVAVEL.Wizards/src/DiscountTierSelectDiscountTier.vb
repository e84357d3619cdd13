' Lists the discount tiers of the concept held in the wizard session under "ConceptRef" as command
' buttons, then routes a click based on the session's "WizardMode". Each button carries its
' DiscountTier in Tag. When the concept has no tiers, a single add button with a Nothing Tag is
' shown instead. ClickHandler uses that Tag to decide whether to copy, create or open a tier. It
' leaves the result in the session under "DiscountTierRef" for the page it navigates to.
Imports System.Linq
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard

Public Class DiscountTierSelectDiscountTier
    Inherits SegoeUIWizardPage

    Private Sub DiscountTierSelectDiscountTier_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub
    Private Sub DiscountTierSelectDiscountTier_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        ' Only copy and modify modes are valid here. Any other value stops the page with an
        ' exception before any buttons are built.
        Select Case Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
            Case WizardUtilities.WizardMode.WizardCopy
                Me.Title = "Select the Discount tier you want to copy"
            Case WizardUtilities.WizardMode.WizardModify
                Me.Title = "Select the Discount tier you want to manage"
            Case Else
                Throw New NullReferenceException("WizardSession(""WizardMode"") can not be blank")
        End Select
        ' The page is rebuilt on every entry, so buttons from an earlier visit are disposed and
        ' removed before new ones are added.
        WizardUtilities.DisposeControls(flpDiscountTier)
        flpDiscountTier.Controls.Clear()
        Dim tier As DiscountTier
        Dim conceptRef As Concept = Me.Frame.GetSession(Of Concept)("ConceptRef")
        conceptRef.LoadDiscountTiers(False)

        If conceptRef.DiscountTiers.Count > 0 Then
            For Each tier In conceptRef.DiscountTiers
                ' Disabled tiers are still listed and clickable, and only their icon differs. In
                ' modify mode, ClickHandler sends them to the turn on/off page.
                If tier.Disabled = False Then
                    WizardUtilities.CreateCommandButton(tier.Name, tier.Description, tier, Resources.Discounts.Images.discount_blue_rigt_48x48, AddressOf Me.ClickHandler, Me.flpDiscountTier)
                Else
                    WizardUtilities.CreateCommandButton(tier.Name, tier.Description, tier, Resources.Discounts.Images.discount_shield_warn_48x48, AddressOf Me.ClickHandler, Me.flpDiscountTier)
                End If
            Next
        Else
            ' With no tiers there is nothing to copy or manage, so only the add button is offered
            ' and the "ViewSubscriptionPage" flag is reset to False.
            Me.Title = "Add a new discount tier"
            Me.Frame.WizardSession("ViewSubscriptionPage") = False
            WizardUtilities.CreateCommandButton("Add new discount tier", "Create a new discount tier", Nothing, Resources.Discounts.Images.discount_add_48x48, AddressOf Me.ClickHandler, Me.flpDiscountTier)
        End If
    End Sub
    ''' <summary>
    ''' Every button on this page shares this handler. It reads the mode again at click time and
    ''' relies on Tag to tell a tier button from the add button.
    ''' </summary>
    Private Sub ClickHandler(ByVal sender As Object, ByVal e As EventArgs)
        Select Case Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
            Case WizardUtilities.WizardMode.WizardCopy
                If sender IsNot Nothing Then
                    Dim clickedButton As CommandButton = TryCast(sender, CommandButton)
                    If clickedButton IsNot Nothing Then
                        If clickedButton.Tag IsNot Nothing Then
                            ' In copy mode the clicked tier is passed to CreateDiscountTier as its
                            ' argument. The add button, which has no Tag, calls the Boolean
                            ' overload instead.
                            Me.Frame.WizardSession("DiscountTierRef") = (Me.Frame.GetSession(Of Concept)("ConceptRef").CreateDiscountTier(DirectCast(clickedButton.Tag, DiscountTier)))
                        Else
                            Me.Frame.WizardSession("DiscountTierRef") = (Me.Frame.GetSession(Of Concept)("ConceptRef").CreateDiscountTier(False))
                        End If

                        Me.Frame.Go(GetType(DiscountTierEnterName))
                    End If
                End If
            Case WizardUtilities.WizardMode.WizardModify
                If sender IsNot Nothing Then
                    Dim clickedButton As CommandButton = TryCast(sender, CommandButton)
                    If clickedButton IsNot Nothing Then
                        If clickedButton.Tag Is Nothing Then
                            'Add discount Tier
                            Me.Frame.WizardSession("DiscountTierRef") = (Me.Frame.GetSession(Of Concept)("ConceptRef").CreateDiscountTier(False))
                            ' The mode is switched to WizardAdd, so pages after this one read the
                            ' session as adding a tier rather than modifying one.
                            Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardAdd
                            Me.Frame.Go(GetType(DiscountTierEnterName))
                        Else
                            'View Action
                            Me.Frame.WizardSession("DiscountTierRef") = clickedButton.Tag
                            ' A disabled tier skips the action list and goes straight to the turn
                            ' on/off page. An enabled tier gets the full set of actions.
                            If DirectCast(clickedButton.Tag, DiscountTier).Disabled Then
                                Me.Frame.Go(GetType(DiscountTierTurnOnOff))
                            Else
                                Me.Frame.Go(GetType(DiscountTierSelectModifyAction))
                            End If
                        End If
                    End If
                End If
            Case Else
                Throw New NullReferenceException("WizardSession(""WizardMode"") can not be left blank")
        End Select
    End Sub
End Class
