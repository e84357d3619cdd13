' A wizard page where the user enters the coupon amount, which is the maximum discount for the
' four "UpTo" coupon types and the plain reduction amount for the others. The coupon, concept and
' wizard mode are read from the wizard frame's session, so this page shares its state with the
' other wizard pages. On entry the page shows the amount already stored in the item's prices and
' chooses the next page. On leave, only if ValidateForm passes, it rewrites the item's price type,
' the button properties and the price list from the entered text.
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects
Imports System.Drawing.Text

Partial Public Class CouponEnterAmount
    Inherits SegoeUIWizardPage

#Region "Properties"

    ''' <summary>
    ''' Each access re-reads the session key, so the value is whatever an earlier page last stored;
    ''' nothing is cached on this page.
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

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

#End Region


#Region "Page Events"

    Private Sub CouponEnterAmount_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
        MustValidateForm = True
        SetNextPage()

        ' The capped types allow 7 characters so "9999.99", the largest value ValidateForm accepts
        ' for them, fits in the box; the other types allow 6.
        If Coupon.CouponType = Coupon.CouponTypes.ReductionPercentageUpTo Or Coupon.CouponType = Coupon.CouponTypes.ReductionPercentageWithSpecificAmountUpTo Or Coupon.CouponType = Coupon.CouponTypes.ReductionAmountUpTo Or Coupon.CouponType = Coupon.CouponTypes.ReductionAmountWithSpecificAmountUpTo Then
            txtReductionAmount.MaxLength = 7
        Else
            txtReductionAmount.MaxLength = 6
        End If

    End Sub


    Private Sub CouponEnterAmount_WizardPageEnter(sender As Object, e As PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResource()
        ' Re-run on every entry because the wizard mode and the coupon's qualifiers, which the
        ' routing depends on, can change between visits.
        SetNextPage()
        lblErrorMessage.Visible = False

        Select Case Coupon.CouponType
            Case Coupon.CouponTypes.ReductionPercentageUpTo, Coupon.CouponTypes.ReductionAmountUpTo, Coupon.CouponTypes.ReductionAmountWithSpecificAmountUpTo, Coupon.CouponTypes.ReductionPercentageWithSpecificAmountUpTo 'Second price has to be saved
                ' Capped types keep their cap in the second price, so a coupon with only one
                ' price, such as a new one, shows 0.
                If Coupon.Button.Item.Prices.Count > 1 Then
                    ' Math.Abs shows a stored negative amount as positive, undoing the negation
                    ' applied when a ReductionAmount price is saved.
                    txtReductionAmount.Text = Math.Abs(Coupon.Button.Item.Prices(1).Price)
                Else
                    txtReductionAmount.Text = 0
                End If
            Case Else
                ' Every other type reads the first price, so it expects the item to hold at least
                ' one price.
                txtReductionAmount.Text = Math.Abs(Coupon.Button.Item.Prices(0).Price)
        End Select
        txtReductionAmount.Focus()

    End Sub


    Private Sub CouponEnterAmount_WizardPageLeave(sender As Object, e As PageEventArgs) Handles Me.WizardPageLeave
        ' Nothing is written back unless validation passes, so the CType conversions below only
        ' see text that has already parsed as a Decimal.
        If (ValidateForm()) Then
            Select Case Coupon.CouponType
                Case Coupon.CouponTypes.ReductionPercentageUpTo
                    ' Sets the price type, clears the prices and marks the cap as held in price 2.
                    ' ItemUsesPriceTableFile follows the amount, so entering 0 sets it False and
                    ' 15 sets it True.
                    Coupon.Button.Item.PriceType = Cyvofen.MELVAVEL.DataObjects.Item.PriceTypes.ReductionPercentageUpTo
                    Coupon.Button.Item.Prices.Clear(True)
                    Coupon.Button.Properties.MaxAmountInPrice2 = True
                    Coupon.Button.Properties.ItemUsesPriceTableFile = CType(txtReductionAmount.Text, Decimal) > 0

                Case Coupon.CouponTypes.ReductionAmountWithSpecificAmountUpTo
                    Coupon.Button.Item.PriceType = Cyvofen.MELVAVEL.DataObjects.Item.PriceTypes.ReductionPercentageUpTo
                    Coupon.Button.Item.Prices.Clear(True)
                    Coupon.Button.Properties.MaxAmountInPrice2 = True
                    Coupon.Button.Properties.ItemUsesPriceTableFile = CType(txtReductionAmount.Text, Decimal) > 0

                ' These two types keep their existing prices because the second price is updated
                ' in place further down; only the button flags change here.
                Case Coupon.CouponTypes.ReductionPercentageWithSpecificAmountUpTo, Coupon.CouponTypes.ReductionAmountUpTo
                    Coupon.Button.Properties.MaxAmountInPrice2 = True
                    Coupon.Button.Properties.ItemUsesPriceTableFile = CType(txtReductionAmount.Text, Decimal) > 0

                ' Amount and decrease-price coupons drop every price and turn off
                ' MaxAmountInPrice2, because they store a single price.
                Case Else
                    Coupon.Button.Item.PriceType = Cyvofen.MELVAVEL.DataObjects.Item.PriceTypes.ReductionAmount
                    Coupon.Button.Item.Prices.Clear(True)
                    Coupon.Button.Properties.MaxAmountInPrice2 = False
            End Select

            ' Runs after the first Select, so for the types cleared above the list is rebuilt from
            ' empty.
            Select Case Coupon.CouponType
                Case Coupon.CouponTypes.ReductionAmount
                    ' A reduction is stored as a negative price. Entering 2.50 adds quantity 1 at
                    ' -2.50 in the concept's first price tier.
                    Coupon.Button.Item.Prices.Add(New Price(CType(1, Decimal), CType(txtReductionAmount.Text, Decimal) * -1, Concept.GetAllPriceTiers()(0).ID))
                Case Coupon.CouponTypes.Decrease_Price
                    ' A decrease price is stored as entered, without negation; the text is
                    ' converted implicitly to the price value.
                    Coupon.Button.Item.Prices.Add(New Price(CType(1, Decimal), txtReductionAmount.Text, Concept.GetAllPriceTiers()(0).ID))
                Case Coupon.CouponTypes.ReductionPercentageUpTo
                    ' Two prices are added: quantity 1 at price 0, then quantity 2 carrying the
                    ' cap, which matches the second-price read on page entry.
                    Coupon.Button.Item.Prices.Add(New Price(CType(1, Decimal), 0, Concept.GetAllPriceTiers()(0).ID))
                    Coupon.Button.Item.Prices.Add(New Price(CType(2, Decimal), txtReductionAmount.Text, Concept.GetAllPriceTiers()(0).ID))
                Case Coupon.CouponTypes.ReductionAmountWithSpecificAmountUpTo
                    Coupon.Button.Item.Prices.Add(New Price(CType(1, Decimal), 0, Concept.GetAllPriceTiers()(0).ID))
                    Coupon.Button.Item.Prices.Add(New Price(CType(2, Decimal), txtReductionAmount.Text, Concept.GetAllPriceTiers()(0).ID))
                Case Coupon.CouponTypes.ReductionPercentageWithSpecificAmountUpTo
                    ' Editing the existing second price in place keeps any other prices. It also
                    ' copies the tier of the first price so that both prices share one tier.
                    If Coupon.Button.Item.Prices.Count > 1 Then 'We're changing the amount to decrease
                        Coupon.Button.Item.Prices(1).Price = txtReductionAmount.Text
                        Coupon.Button.Item.Prices(1).PriceTierID = Coupon.Button.Item.Prices(0).PriceTierID
                    Else
                        Coupon.Button.Item.Prices.Add(New Price(CType(2, Decimal), txtReductionAmount.Text, Concept.GetAllPriceTiers()(0).ID))
                        Coupon.Button.Item.Prices(1).PriceTierID = Coupon.Button.Item.Prices(0).PriceTierID
                    End If
                Case Coupon.CouponTypes.ReductionAmountUpTo
                    ' Sets a session flag for later pages, and gives the coupon one qualifier with
                    ' sequence 1 when it has none, so the following pages have a qualifier to work
                    ' on.
                    Me.Frame.WizardSession("ViewAllFeatures") = True
                    If Coupon.Qualifiers.Count = 0 Then
                        Coupon.Qualifiers.Add(New CouponQualifier() With {.SequenceNumber = 1})
                    End If

                    If Coupon.Button.Item.Prices.Count > 1 Then 'We're changing the amount to decrease
                        Coupon.Button.Item.Prices(1).Price = txtReductionAmount.Text
                        Coupon.Button.Item.Prices(1).PriceTierID = Coupon.Button.Item.Prices(0).PriceTierID
                    Else
                        Coupon.Button.Item.Prices.Add(New Price(CType(2, Decimal), txtReductionAmount.Text, Concept.GetAllPriceTiers()(0).ID))
                        Coupon.Button.Item.Prices(1).PriceTierID = Coupon.Button.Item.Prices(0).PriceTierID
                    End If
            End Select
        End If
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Routes the wizard by coupon type. A type not listed here leaves NextPage as it was.
    ''' </summary>
    Private Sub SetNextPage()
        Select Case Coupon.CouponType
            Case Coupon.CouponTypes.ReductionAmount
                'Modifying Item
                Select Case WizardMode
                    ' New amount coupons go to item restriction. When modifying, they go to the
                    ' qualifier type page if qualifiers exist, or to the project page otherwise.
                    Case WizardUtilities.WizardMode.WizardAdd
                        NextPage = GetType(CouponSelectItemRestriction)
                    Case Else
                        'Only for reduction amount coupon
                        If Coupon.Qualifiers.Count > 0 Then
                            NextPage = GetType(CouponSelectQualifierType)
                        Else
                            NextPage = GetType(CouponSelectProject)
                        End If

                End Select

            Case Coupon.CouponTypes.Decrease_Price
                NextPage = GetType(CouponChooseDecreasePrice)

            Case Coupon.CouponTypes.ReductionPercentageUpTo, Coupon.CouponTypes.ReductionPercentageWithSpecificAmountUpTo, Coupon.CouponTypes.ReductionAmountWithSpecificAmountUpTo
                NextPage = GetType(CouponSelectDiscountQualifiers)

            Case Coupon.CouponTypes.ReductionAmountUpTo
                NextPage = GetType(CouponSelectModifier)

        End Select
    End Sub

    ''' <summary>
    ''' The title depends only on whether the type is capped. The header inserts the coupon name
    ''' into the managing resource string in modify mode and into the adding one in every other
    ''' mode.
    ''' </summary>
    Private Sub SetPropertiesFromResource()
        'Setting Title based on Coupon Type
        Select Case Coupon.CouponType
            Case Coupon.CouponTypes.ReductionPercentageUpTo, Coupon.CouponTypes.ReductionAmountWithSpecificAmountUpTo, Coupon.CouponTypes.ReductionPercentageWithSpecificAmountUpTo, Coupon.CouponTypes.ReductionAmountUpTo
                Title = "Enter the maximum amount of the discount"
            Case Else
                Title = "Enter the coupon amount"
        End Select
        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Managing, Coupon.Name)
        Else
            HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Adding, Coupon.Name)
        End If
    End Sub

    ''' <summary>
    ''' Messages are collected in a builder and shown together. Capped types accept 0 through
    ''' 9999.99, so 0 passes and 10000 fails. Every other type needs a value above 0, so 0 fails,
    ''' with no upper bound beyond the 6-character limit.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim isValid As Boolean = True
        Dim validationMessage = New System.Text.StringBuilder()
        Dim number As Decimal = 0

        lblErrorMessage.Visible = False

        If Decimal.TryParse(txtReductionAmount.Text, number) Then
            Select Case Coupon.CouponType
                Case Coupon.CouponTypes.ReductionPercentageUpTo, Coupon.CouponTypes.ReductionAmountWithSpecificAmountUpTo, Coupon.CouponTypes.ReductionPercentageWithSpecificAmountUpTo, Coupon.CouponTypes.ReductionAmountUpTo
                    If CType(txtReductionAmount.Text, Decimal) < 0.0 Then
                        validationMessage.AppendLine("* The amount can not be negative.")
                        txtReductionAmount.Focus()
                        isValid = False
                    End If
                    If CType(txtReductionAmount.Text, Decimal) > 9999.99 Then
                        validationMessage.AppendLine("* The amount must be less than 10,000.")
                        txtReductionAmount.Focus()
                        isValid = False
                    End If

                Case Else
                    ' Written as Not greater than 0, so both 0 and negative amounts are rejected
                    ' for the non-capped types.
                    If Not CType(txtReductionAmount.Text, Decimal) > 0.0 Then
                        validationMessage.AppendLine("* The amount must be greater than 0.")
                        txtReductionAmount.Focus()
                        isValid = False
                    End If
            End Select

        Else
            ' Text that does not parse, including an empty box, gets only this message and skips
            ' the range checks.
            validationMessage.AppendLine("* Please enter a dollar amount")
            txtReductionAmount.Focus()
            isValid = False
        End If

        lblErrorMessage.Text = validationMessage.ToString()
        ' The label is shown only when at least one message was added, so a valid form leaves it
        ' hidden.
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0
        Return isValid
    End Function

#End Region
End Class
