' Wizard page that shows one dropdown per discount tier of the session's concept and records the
' chosen discount level for the session's coupon as discount-level overrides. On entry it sets the
' header, picks the next page from the coupon type and the alternate-path flag, and builds the
' dropdowns only when the panel is empty, so later visits keep the existing controls and their
' selections. Each dropdown change edits the coupon's override list directly. MustValidateForm is
' switched on so that ValidateForm takes part in the page's validation. Coupon, mode and concept
' are read from the wizard frame's session on every access.
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data

<System.ComponentModel.ToolboxItem(False)> _
Public Partial Class CouponChooseCouponReportingDiscount
    Inherits SegoeUIWizardPage
    ''' <summary>
    ''' Read from the frame session on each access, so it always reflects the object currently
    ''' stored under CouponRef.
    ''' </summary>
    Private ReadOnly Property Coupon() As Coupon
        Get
            Return Frame.GetSession(Of Coupon)("CouponRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    Public ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private Sub CouponChooseCouponDiscountTierDiscount_WizardPageEnter(ByVal sender As Object, _
                                                                       ByVal e As PageEventArgs) _
        Handles Me.WizardPageEnter

        SetPropertiesFromResource()
        SetNextPage()

        ' Rebuilding only when the panel is empty keeps the dropdowns and the user's choices when
        ' navigating back to this page.
        If (pnlDiscountTiers.Controls.Count = 0) Then
            LoadData()
        End If

        Me.MustValidateForm = True

    End Sub

    Private Sub SetPropertiesFromResource()
        Title = "Choose coupon discount tier discount."

        ' Any other mode leaves HeaderTitle unchanged.
        Select Case WizardMode
            Case wizardutilities.WizardMode.WizardAdd
                HeaderTitle = String.Format("Adding '{0}'", Coupon.Name)

            Case wizardutilities.WizardMode.WizardModify
                HeaderTitle = String.Format("Managing '{0}'", Coupon.Name)

        End Select
    End Sub

    Private Sub SetNextPage()
        ' On the alternate path, only DollarOffCheck goes to CouponEnterPercent, and every other
        ' coupon type goes to CouponSelectDiscountQualifiers.
        If (Frame.WizardSession("UseAlternateWizardPath") = True) Then
            Select Case (Coupon.CouponType)
                Case DataObjects.Coupon.CouponTypes.DollarOffCheck
                    NextPage = GetType(CouponEnterPercent)
                Case Else
                    NextPage = GetType(CouponSelectDiscountQualifiers)
            End Select

        Else
            ' Coupon types not listed in either case below leave NextPage at its previous value.
            Select Case (Coupon.CouponType)
                Case DataObjects.Coupon.CouponTypes.CompDiscountCheck, DataObjects.Coupon.CouponTypes.CompDiscountItem
                    NextPage = GetType(CouponChooseCompOption)

                Case DataObjects.Coupon.CouponTypes.CouponAllowance, DataObjects.Coupon.CouponTypes.DollarOffItem, DataObjects.Coupon.CouponTypes.DollarOffCheck, _
                 DataObjects.Coupon.CouponTypes.DollarOffQuantity, DataObjects.Coupon.CouponTypes.DollarOverPrice, DataObjects.Coupon.CouponTypes.PercentOffCheck, _
                    DataObjects.Coupon.CouponTypes.PercentOffItems, DataObjects.Coupon.CouponTypes.PriceOverridePOSIOnly, DataObjects.Coupon.CouponTypes.PriceOverridePricebook, _
                DataObjects.Coupon.CouponTypes.PromptDeleteItems, DataObjects.Coupon.CouponTypes.PromptJumpPath, DataObjects.Coupon.CouponTypes.SetPriceLevel
                    NextPage = GetType(CouponChooseCouponAllowance)

            End Select
        End If
    End Sub
    Private Sub LoadData()
        Dim conceptRef As Concept
        WizardUtilities.DisposeControls(pnlDiscountTiers)
        pnlDiscountTiers.Controls.Clear()
        lblErrorMessage.Text = ""
        lblErrorMessage.Visible = False

        Dim discounts As New List(Of DiscountLevel)

        Dim [overrides] As DataObjectList(Of CouponsOverridesDiscountLevels) = Coupon.CouponsOverridesDiscountLevels
        Dim discountNumber As Integer
        conceptRef = Frame.GetSession(Of Concept)("ConceptRef")
        ' Tiers are reloaded from the concept first, so the dropdowns show its current tiers and
        ' levels.
        conceptRef.LoadDiscountTiers(False)

        For Each discountTier As DiscountTier In conceptRef.DiscountTiers
            discounts.Clear()

            ' Stays 0, the position of the synthetic none entry, unless an override for this tier
            ' names one of its levels.
            discountNumber = 0

            For Each discount As DiscountLevel In discountTier.DiscountLevels
                ' The none entry is inserted once per tier, ahead of the first real level, so a
                ' tier with no levels gets no entries at all.
                If (discounts.Count = 0) Then
                    Dim noneDiscount As New DiscountLevel
                    noneDiscount.Name = "none"
                    noneDiscount.DiscountTierID = discountTier.ID
                    discounts.Add(noneDiscount)
                End If
                discounts.Add(discount)

                ' Looks for the level this coupon currently overrides in this tier; if several
                ' overrides match, the last one wins.
                For Each override As CouponsOverridesDiscountLevels In [overrides]
                    If (override.DiscountTier.ID = discountTier.ID) Then
                        If (discount.ID = override.DiscountLevelId) Then
                            discountNumber = discount.DiscountNumber
                        End If

                    End If

                Next

            Next

            ' A tier without levels produces no dropdown and reveals lblDescription instead.
            If (discounts.Count > 0) Then

                Dim ctl As New NamedObjectDropdown
                ctl.Title = discountTier.Name
                ctl.Tag = discountTier.Name
                ctl.DataObjects = discounts
                ctl.Image = Resources.Discounts.Images.coin_16


                pnlDiscountTiers.Controls.Add(ctl)
                ctl.Width = pnlDiscountTiers.Width - 24
                ' The index is the level's DiscountNumber, so the selection relies on level
                ' numbers matching their position after none at index 0; for example, an override
                ' pointing at a level numbered 2 selects index 2 in [none, level 1, level 2, ...].
                ctl.SelectedIndex = discountNumber
                ' Attaching the handler only after setting SelectedIndex keeps the initial
                ' selection from running SelectedObjectChanged and writing overrides.
                AddHandler ctl.SelectedObjectChanged, AddressOf SelectedObjectChanged

            Else
                lblDescription.Visible = True

            End If

        Next

        conceptRef = Nothing
    End Sub
    Private Sub SelectedObjectChanged(sender As Object, _
                                      e As EventArgs)

        ' Requires the sender to be a ComboBox whose items come from the DiscountLevel list built
        ' in LoadData.
        Dim selectedObject As DiscountLevel = CType(CType(sender, ComboBox).SelectedItem, DiscountLevel)
        Dim [overrides] As DataObjectList(Of CouponsOverridesDiscountLevels) = Coupon.CouponsOverridesDiscountLevels
        Dim noneDiscount As Boolean = True

        ' Only the first override for the selected level's tier is handled.
        For Each override As CouponsOverridesDiscountLevels In [overrides]
            If (override.DiscountTierId = selectedObject.DiscountTierID) Then
                noneDiscount = False
                ' A DiscountNumber of 0 removes the tier's override; any other number repoints the
                ' override at the chosen level and saves the list.
                If (selectedObject.DiscountNumber = 0) Then
                    [overrides].Remove(override, True)

                Else
                    override.DiscountLevelId = selectedObject.ID
                    [overrides].Save(False)

                End If
                ' Leaving the loop at once also stops enumeration of the list after Remove has
                ' changed it.
                Exit For
            End If
        Next

        ' When the tier has no override yet, a new one carrying the chosen level's ID, tier and
        ' number is added to the list; it is not saved here.
        If (noneDiscount = True) Then
            Dim addnewOverride As New CouponsOverridesDiscountLevels
            addnewOverride.CouponID = Coupon.ID
            addnewOverride.DiscountLevelId = selectedObject.ID
            addnewOverride.DiscountTierId = selectedObject.DiscountTierID
            addnewOverride.Number = selectedObject.DiscountNumber
            [overrides].Add(addnewOverride)

        End If
    End Sub
    ''' <summary>
    ''' Returns True in every case, so it never blocks the wizard; its only effect is to set
    ''' ReportingDiscount to 0 whenever a dropdown's Tag matches one of the concept's tier names.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim result As Boolean = True

        Dim conceptRef As Concept = Frame.GetSession(Of Concept)("ConceptRef")
        conceptRef.LoadDiscountTiers(False)

        For Each discountTier As DiscountTier In conceptRef.DiscountTiers
            For Each ctl As Control In pnlDiscountTiers.Controls
                ' And evaluates both operands; the Tag is compared with the tier name because
                ' LoadData stores that name in each dropdown's Tag.
                If ((ctl.GetType Is GetType(NamedObjectDropdown)) And (ctl.Tag = discountTier.Name)) Then
                    Coupon.ReportingDiscount = 0
                End If
            Next

        Next

        conceptRef = Nothing

        Return result


    End Function


End Class
