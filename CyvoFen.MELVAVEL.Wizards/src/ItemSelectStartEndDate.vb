' Drives one wizard page where the user picks how an item's availability dates apply and edits
' those dates. When the page is entered, SetOptions checks the radio option matching the item's
' stored DateUsageType. That option's CheckChanged handler writes the type back and calls
' UpdateUI, which enables the matching date pickers and fills them. Picker ValueChanged handlers
' copy dates into the item as they change, and on leave GetOptions stores time-free dates, using
' 01/01/1971 for any date the chosen type does not use. The item, its concept and the wizard mode
' are read from the frame's session on every access, so all handlers share that state.
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects


Public Class ItemSelectStartEndDate

#Region "Private Properties"

    ''' <summary>
    ''' Comes from the frame session under "ConceptRef"; it supplies the coupons and buttons that
    ''' the association checks scan.
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            If (Me.Frame Is Nothing) Then Return Nothing
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    ''' <summary>
    ''' When Frame is Nothing this returns Nothing, which becomes the enum's zero value, so a
    ''' missing frame reads as whichever mode has value zero.
    ''' </summary>
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            'Return Session WizardMode
            If Me.Frame Is Nothing Then Return Nothing
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    Private ReadOnly Property Item() As Item
        Get
            If (Me.Frame Is Nothing) Then Return Nothing
            Return Me.Frame.GetSession(Of Item)("ItemRef")
        End Get
    End Property

#End Region

#Region "Private Methods"


#Region "Private Methods: Form"


#Region "Forms Life Cycle Events"
    ''' <summary>
    ''' The next page is chosen once, at load, from the item's coupon, button and price type state
    ''' at that moment.
    ''' </summary>
    Private Sub ItemSelectStartEndDate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill

        Call SetNextPage()
    End Sub

    ''' <summary>
    ''' Descriptions must be set before SetOptions, because checking an option fires handlers that
    ''' redraw the pickers.
    ''' </summary>
    Private Sub ItemSelectStartEndDate_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        Call SetPropertiesFromResources()
        Call SetOptions()
    End Sub

    Private Sub ItemSelectStartEndDate_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave
        Call GetOptions()
    End Sub
#End Region


#Region "Form Control Events"

    ''' <summary>
    ''' Also runs when SetOptions checks this option programmatically, and that is how UpdateUI
    ''' normally runs on page entry.
    ''' </summary>
    Private Sub optAlways_CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAlways.CheckChanged
        ' If the user selects Always then set DataUsageType to AlwaysAvailable and update the UI...
        If Not Item Is Nothing Then
            Item.DateUsageType = Item.DateUsageTypes.AlwaysAvailable
            Call UpdateUI()
        End If
    End Sub

    Private Sub optBoth_CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optBoth.CheckChanged
        ' If the user selects Both then set DataUsageType to EndDateAndStartDate and update the UI...
        If Not Item Is Nothing Then
            Item.DateUsageType = Item.DateUsageTypes.EndDateAndStartDate
            Call UpdateUI()
        End If
    End Sub

    Private Sub optEndDateOnly_CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optEndDateOnly.CheckChanged
        ' If the user selects The End Date Only option then set DataUsageType to EndDateOnly and update the UI...
        If Not Item Is Nothing Then
            Item.DateUsageType = Item.DateUsageTypes.EndDateOnly
            Call UpdateUI()
        End If
    End Sub

    Private Sub optLocallyManaged_CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optLocallyManaged.CheckChanged
        ' If the user selects Locally Managed then set DataUsageType to Blank and update the UI...
        If Not Item Is Nothing Then
            Item.DateUsageType = Item.DateUsageTypes.Blank
            Call UpdateUI()
        End If
    End Sub


    ''' <summary>
    ''' Raising the end date fires dtBothEndDate_ValueChanged, so Item.EndDate is updated before
    ''' Item.StartDate; this keeps end no earlier than start in both the control and the item.
    ''' </summary>
    Private Sub dtBothStartDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBothStartDate.ValueChanged
        ' If our start date is later than our end date set the end date equal to the start date...
        If (dtBothEndDate.Value < dtBothStartDate.Value) Then dtBothEndDate.Value = dtBothStartDate.Value

        ' Set the item startdate value...
        If Not Item Is Nothing Then Item.StartDate = dtBothStartDate.Value
    End Sub

    Private Sub dtBothEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBothEndDate.ValueChanged
        ' Set the item enddate value...
        If Not Item Is Nothing Then Item.EndDate = dtBothEndDate.Value
    End Sub

    Private Sub dtEndDateEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndDateEndDate.ValueChanged
        ' Set the item enddate value...
        If Not Item Is Nothing Then Item.EndDate = dtEndDateEndDate.Value
    End Sub


#End Region

#End Region

    ''' <summary>
    ''' ToShortDateString followed by CDate drops the time of day, so a picker value of 3:45 PM on
    ''' some day is stored as midnight of that day. Fields the chosen type does not use are reset to
    ''' 01/01/1971, which UpdateUI treats as "no date".
    ''' </summary>
    Private Sub GetOptions()
        Select Case Item.DateUsageType
            Case Item.DateUsageTypes.AlwaysAvailable, Item.DateUsageTypes.Blank
                Item.StartDate = CDate("01/01/1971")
                Item.EndDate = CDate("01/01/1971")
            Case Item.DateUsageTypes.EndDateOnly
                Item.StartDate = CDate("01/01/1971")
                Item.EndDate = CDate(dtEndDateEndDate.Value.ToShortDateString)
            Case Item.DateUsageTypes.EndDateAndStartDate
                Item.StartDate = CDate(dtBothStartDate.Value.ToShortDateString)
                Item.EndDate = CDate(dtBothEndDate.Value.ToShortDateString)
        End Select
    End Sub


    Private Sub UpdateUI()
        Select Case Item.DateUsageType
            ' ActiveOnDeploy is listed here even though SetOptions converts it to AlwaysAvailable,
            ' so a stored ActiveOnDeploy still disables every picker.
            Case Item.DateUsageTypes.AlwaysAvailable, Item.DateUsageTypes.ActiveOnDeploy, Item.DateUsageTypes.Blank
                dtEndDateEndDate.Enabled = False
                dtBothEndDate.Enabled = False
                dtBothStartDate.Enabled = False
            Case Item.DateUsageTypes.EndDateOnly
                dtEndDateEndDate.Enabled = True
                ' A stored 01/01/1971 means no end date was kept, so today is shown instead; the
                ' string from ToShortDateString is converted back to a Date with no time.
                If Not Item.EndDate = Date.Parse("01/01/1971") Then
                    dtEndDateEndDate.Value = Item.EndDate
                Else
                    dtEndDateEndDate.Value = Now.ToShortDateString
                End If

                dtBothEndDate.Enabled = False
                dtBothStartDate.Enabled = False
            Case Item.DateUsageTypes.EndDateAndStartDate
                dtEndDateEndDate.Enabled = False
                dtBothEndDate.Enabled = True
                ' The end date is filled before the start date. If the start is the sentinel and
                ' the stored end is ten days ago, the start becomes today and its handler then
                ' raises the end to today as well.
                If Not Item.EndDate = Date.Parse("01/01/1971") Then
                    dtBothEndDate.Value = Item.EndDate
                Else
                    dtBothEndDate.Value = Now.ToShortDateString
                End If

                dtBothStartDate.Enabled = True
                If Not Item.StartDate = Date.Parse("01/01/1971") Then
                    dtBothStartDate.Value = Item.StartDate
                Else
                    dtBothStartDate.Value = Now.ToShortDateString
                End If
        End Select
    End Sub

    Private Sub SetOptions()
        Select Case Item.DateUsageType
            ' ActiveOnDeploy is turned into AlwaysAvailable. UpdateUI is called directly here
            ' because, if optAlways is already checked, setting Checked again raises no
            ' CheckChanged and the pickers would otherwise keep their old state.
            Case Item.DateUsageTypes.AlwaysAvailable, Item.DateUsageTypes.ActiveOnDeploy
                Item.DateUsageType = Item.DateUsageTypes.AlwaysAvailable
                optAlways.Checked = True
                Call UpdateUI()
            Case Item.DateUsageTypes.EndDateOnly
                optEndDateOnly.Checked = True
            Case Item.DateUsageTypes.EndDateAndStartDate
                optBoth.Checked = True
            Case Item.DateUsageTypes.Blank
                optLocallyManaged.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' In add mode the flow always moves to the price tier option page. In manage mode, a
    ''' qualifying coupon or button sends it to a discount page and skips price entry; otherwise the
    ''' price type picks the page. A price type that none of the cases match leaves NextPage as it
    ''' was.
    ''' </summary>
    Private Sub SetNextPage()

        'Specify the next page based on the Wizard's operating mode....
        If WizardMode = WizardUtilities.WizardMode.WizardAdd Then
            'Move to the price tier options page of the wizard...
            Me.NextPage = GetType(ItemSelectPriceTierOption)
        Else
            '''''''''''''''''''''''''
            ' MANAGE MODE PATH...
            ' If our item has an associated coupon then we must skip the price tier option page...
            If AssociatedCouponExists() OrElse AssociatedButtonExists() Then
                ' UseDiscountOverrides chooses between entering discounts and viewing the existing
                ' discount tiers.
                If Item.UseDiscountOverrides Then
                    Me.NextPage = GetType(ItemEnterDiscounts)
                Else
                    Me.NextPage = GetType(ItemViewDiscountTiers)
                End If
            Else
                Select Case Item.PriceType
                    Case Item.PriceTypes.PriceTierOnlyGrid
                        Me.NextPage = GetType(ItemEnterPriceTierPrices)
                    Case Item.PriceTypes.PriceTierOnly
                        Me.NextPage = GetType(ItemEnterPriceTieredSingleLevel)
                    Case Item.PriceTypes.PriceLevelsOnly
                        Me.NextPage = GetType(ItemEnterPriceLeveledSingleTier)
                    Case Item.PriceTypes.SinglePrice
                        Me.NextPage = GetType(ItemEnterPriceSinglePrice)
                    Case Item.PriceTypes.LocallyManaged
                        Me.NextPage = GetType(ItemEnterPriceLocallyManaged)
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Despite the method's name, only the header templates come from resources; the title and
    ''' option descriptions are literal strings. Item must be non-null here because Item.Name is
    ''' read.
    ''' </summary>
    Private Sub SetPropertiesFromResources()
        Me.Title = "Select Start and End Date Options"
        If Me.WizardMode = WizardUtilities.WizardMode.WizardAdd Then
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, Item.Name)
        Else
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, Item.Name)
        End If

        optAlways.Description = "This menu item will be available on deployment and will not have an automatic end date."
        optEndDateOnly.Description = "This menu item will be discontinued on the end date you specify here."
        optBoth.Description = "After deployment, this menu item will only be available at the point of sale during the dates you specify here."
        optLocallyManaged.Description = "Availability for this item will be managed locally at the site. NCM will not export <StartDate> and <EndDate> tags for this item."

    End Sub


    ''' <summary>
    ''' Returns True at the first coupon whose button points at this item and whose type is Value or
    ''' OnTheSpot. It returns False when the concept has no coupons or none of them match.
    ''' </summary>
    Private Function AssociatedCouponExists() As Boolean
        Dim boolResultValue As Boolean = False

        For Each currentCoupon As Coupon In Concept.Coupons
            ' If the coupon is associated with our item then check to see if it is a Value coupon...
            If currentCoupon.Button.ItemID = Item.ID Then
                ' If we found a value coupon then we can skip to the next page...
                If currentCoupon.CouponType = Coupon.CouponTypes.Value OrElse currentCoupon.CouponType = Coupon.CouponTypes.OnTheSpot Then
                    boolResultValue = True
                    Exit For
                End If
            End If
        Next

        Return boolResultValue
    End Function

    ''' <summary>
    ''' Same scan over the concept's buttons: True only for a button tied to this item whose type is
    ''' Lucky7 or TelnoRioOneClick, and it stops at the first match.
    ''' </summary>
    Private Function AssociatedButtonExists() As Boolean
        Dim returnValue As Boolean = False
        For Each currentButton As Button In Concept.Buttons
            'Check to see if the current button is associated with the current item...
            If (currentButton.ItemID = Item.ID) Then
                If (currentButton.ButtonType = Button.ButtonTypes.Lucky7 OrElse currentButton.ButtonType = Button.ButtonTypes.TelnoRioOneClick) Then
                    returnValue = True
                    Exit For
                End If
            End If
        Next
        Return returnValue
    End Function

#End Region

End Class
