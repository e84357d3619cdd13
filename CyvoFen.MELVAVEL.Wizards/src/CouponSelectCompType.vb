' Wizard page where the user picks which kind of discount coupon to add, copy or manage. Each
' button handler branches on the WizardMode read from the frame session. In Add mode it writes the
' chosen type and reset values straight onto the session's Coupon, stores item-selection settings
' in the session, and moves on to item selection, or to the description page when
' ForceRecreateCoupon is set. In Copy and Modify mode it only records the type under "CouponType"
' and opens CouponSelectCoupon. Every handler then stores the Coupon as "CurrentCoupon", and
' titles and images are refreshed each time the page is entered.
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.DataObjects

Public Class CouponSelectCompType

#Region " Control Variables "

	''' <summary>
	''' Nothing is cached: each read goes back to the frame session, so a value replaced in the
	''' session by another page is seen here on the next access.
	''' </summary>
	Private ReadOnly Property Concept() As Concept
		Get
			Return Me.Frame.GetSession(Of Concept)("ConceptRef")
		End Get
	End Property

	''' <summary>
	''' The Coupon comes from the shared session, so every property set on it in Add mode is visible
	''' to the pages that follow without being passed explicitly.
	''' </summary>
	Private ReadOnly Property Coupon() As Coupon
		Get
			Return Me.Frame.GetSession(Of Coupon)("CouponRef")
		End Get
	End Property

	''' <summary>
	''' Drives every branch on this page; a mode other than Add, Copy or Modify matches no Case, so
	''' handlers change nothing except "CurrentCoupon".
	''' </summary>
	Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
		Get
			Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
		End Get
	End Property

#End Region

#Region " Control Event Handlers "

	Private Sub CouponSelectCompType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Makes the page fill the area its wizard frame gives it.
		Me.Dock = DockStyle.Fill
	End Sub

	''' <summary>
	''' Runs on every entry into the page, not only on first load, so titles and the Modify-mode
	''' coupon reload are redone whenever the user navigates back here.
	''' </summary>
	Private Sub CouponSelectCompType_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageEnter
		SetPropertiesFromResource()
	End Sub

	Private Sub cmdLinkToDiscount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLinkToDiscount.Click
		' Only Add mode changes the Coupon object itself; Copy and Modify leave its fields
		' untouched and pass the chosen type on through the session instead.
		Select Case Me.WizardMode
			Case Wizards.WizardUtilities.WizardMode.WizardAdd
				'Link to a discount
				Me.Coupon.CouponType = Coupon.CouponTypes.Discount
				Me.Coupon.IsOpenDollar = False
				' Only some handlers clear qualifiers: this one and the four percent handlers
				' other than cmd100Percent do, while cmd100Percent, SingleItem and both
				' open-dollar handlers keep any existing qualifiers.
				Me.Coupon.Qualifiers.Clear(True)
				Me.Coupon.CompQuantity = 0
				' This handler is the only one that resets DiscountLevelNumber.
				Me.Coupon.DiscountLevelNumber = 0
				Me.Coupon.Qualifiers.Clear(True)

				' These three session values are set identically by every Add branch except the
				' ButtonType of the screen-qualifier handler; SelectCouponItemNextPage holds a
				' Type, the same form Frame.Go takes here.
				Me.Frame.WizardSession("SelectCouponItemMode") = True
				Me.Frame.WizardSession("SelectCouponItemNextPage") = GetType(ButtonItemButtonEnterDescription)
				Me.Frame.WizardSession("ButtonType") = Button.ButtonTypes.Button
				' Only presence is tested, not the value: any non-Nothing entry, even False,
				' clears the prices and skips ItemSelectItem to go straight to
				' ButtonItemButtonEnterDescription.
				If Me.Frame.WizardSession("ForceRecreateCoupon") IsNot Nothing Then
					Me.Coupon.Button.Item.Prices.Clear(True)
					Me.Frame.Go(GetType(ButtonItemButtonEnterDescription))
				Else
					Me.Frame.go(GetType(ItemSelectItem))
				End If

			Case Wizards.WizardUtilities.WizardMode.WizardCopy, Wizards.WizardUtilities.WizardMode.WizardModify
				' The type is only recorded here; the coupon to copy or modify is picked next on
				' CouponSelectCoupon.
				Me.Frame.WizardSession("CouponType") = Coupon.CouponTypes.Discount
				Me.Frame.Go(GetType(CouponSelectCoupon))
		End Select

		' Runs after the Select for every mode, including one that matched no Case, so
		' "CurrentCoupon" always refers to the session's Coupon after a click.
		Me.Frame.WizardSession("CurrentCoupon") = Me.Coupon
	End Sub

	Private Sub cmd100Percent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd100Percent.Click
		Select Case Me.WizardMode
			Case Wizards.WizardUtilities.WizardMode.WizardAdd
				'Set the properties of the discount.
				Me.Coupon.CouponType = Coupon.CouponTypes.PercentQualifiedItems
				' IsOpenDollar is False in every Add branch except cmdOpenDollarMaxAmount, which
				' sets it True.
				Me.Coupon.IsOpenDollar = False
				Me.Coupon.CompQuantity = 0

				Me.Frame.WizardSession("SelectCouponItemMode") = True
				Me.Frame.WizardSession("SelectCouponItemNextPage") = GetType(ButtonItemButtonEnterDescription)
				Me.Frame.WizardSession("ButtonType") = Button.ButtonTypes.Button
				If Me.Frame.WizardSession("ForceRecreateCoupon") IsNot Nothing Then
					Me.Coupon.Button.Item.Prices.Clear(True)
					Me.Frame.Go(GetType(ButtonItemButtonEnterDescription))
				Else
					Me.Frame.go(GetType(ItemSelectItem))
				End If

			Case Wizards.WizardUtilities.WizardMode.WizardCopy, Wizards.WizardUtilities.WizardMode.WizardModify
				Me.Frame.WizardSession("CouponType") = Coupon.CouponTypes.PercentQualifiedItems
				Me.Frame.Go(GetType(CouponSelectCoupon))
		End Select

		Me.Frame.WizardSession("CurrentCoupon") = Me.Coupon
	End Sub
	Private Sub SingleItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SingleItem.Click
		Select Case Me.WizardMode
			Case Wizards.WizardUtilities.WizardMode.WizardAdd
				'Set the properties of the discount.
				Me.Coupon.CouponType = Coupon.CouponTypes.SingleItem
				Me.Coupon.IsOpenDollar = False
				Me.Coupon.CompQuantity = 0

				Me.Frame.WizardSession("SelectCouponItemMode") = True
				Me.Frame.WizardSession("SelectCouponItemNextPage") = GetType(ButtonItemButtonEnterDescription)
				Me.Frame.WizardSession("ButtonType") = Button.ButtonTypes.Button
				If Me.Frame.WizardSession("ForceRecreateCoupon") IsNot Nothing Then
					Me.Coupon.Button.Item.Prices.Clear(True)
					Me.Frame.Go(GetType(ButtonItemButtonEnterDescription))
				Else
					Me.Frame.go(GetType(ItemSelectItem))
				End If

			Case Wizards.WizardUtilities.WizardMode.WizardCopy, Wizards.WizardUtilities.WizardMode.WizardModify
				Me.Frame.WizardSession("CouponType") = Coupon.CouponTypes.SingleItem
				Me.Frame.Go(GetType(CouponSelectCoupon))
		End Select


		Me.Frame.WizardSession("CurrentCoupon") = Me.Coupon

	End Sub

	Private Sub cmdOpenDollarReportAsDiscount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenDollarReportAsDiscount.Click
		Select Case Me.WizardMode
			Case Wizards.WizardUtilities.WizardMode.WizardAdd
				'Set the properties of the discount.
				Me.Coupon.CouponType = Coupon.CouponTypes.OpenDollarCanReportAsDiscount
				' The type is OpenDollarCanReportAsDiscount, yet IsOpenDollar is still set False
				' here; only OpenDollarToMaxAmount sets it True.
				Me.Coupon.IsOpenDollar = False
				Me.Coupon.CompQuantity = 0

				Me.Frame.WizardSession("SelectCouponItemMode") = True
				Me.Frame.WizardSession("SelectCouponItemNextPage") = GetType(ButtonItemButtonEnterDescription)
				Me.Frame.WizardSession("ButtonType") = Button.ButtonTypes.Button
				' This forced-recreate branch clears the existing item prices, like the other handlers.
				If Me.Frame.WizardSession("ForceRecreateCoupon") IsNot Nothing Then
					Me.Coupon.Button.Item.Prices.Clear(True)
					Me.Frame.Go(GetType(ButtonItemButtonEnterDescription))
				Else
					Me.Frame.go(GetType(ItemSelectItem))
				End If

			Case Wizards.WizardUtilities.WizardMode.WizardCopy, Wizards.WizardUtilities.WizardMode.WizardModify
				Me.Frame.WizardSession("CouponType") = Coupon.CouponTypes.OpenDollarCanReportAsDiscount
				Me.Frame.Go(GetType(CouponSelectCoupon))
		End Select

		Me.Frame.WizardSession("CurrentCoupon") = Me.Coupon

	End Sub

	Private Sub cmdOpenDollarMaxAmount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenDollarMaxAmount.Click
		Select Case Me.WizardMode
			Case Wizards.WizardUtilities.WizardMode.WizardAdd
				'Set the properties of the discount.
				Me.Coupon.CouponType = Coupon.CouponTypes.OpenDollarToMaxAmount
				' The only Add branch that marks the coupon as open dollar.
				Me.Coupon.IsOpenDollar = True
				Me.Coupon.CompQuantity = 0

				Me.Frame.WizardSession("SelectCouponItemMode") = True
				Me.Frame.WizardSession("SelectCouponItemNextPage") = GetType(ButtonItemButtonEnterDescription)
				Me.Frame.WizardSession("ButtonType") = Button.ButtonTypes.Button
				If Me.Frame.WizardSession("ForceRecreateCoupon") IsNot Nothing Then
					Me.Coupon.Button.Item.Prices.Clear(True)
					Me.Frame.Go(GetType(ButtonItemButtonEnterDescription))
				Else
					Me.Frame.go(GetType(ItemSelectItem))
				End If

			Case Wizards.WizardUtilities.WizardMode.WizardCopy, Wizards.WizardUtilities.WizardMode.WizardModify
				Me.Frame.WizardSession("CouponType") = Coupon.CouponTypes.OpenDollarToMaxAmount
				Me.Frame.Go(GetType(CouponSelectCoupon))
		End Select

		Me.Frame.WizardSession("CurrentCoupon") = Me.Coupon

	End Sub

	Private Sub cmdSetPercentMaxAmount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetPercentMaxAmount.Click
		Select Case Me.WizardMode
			Case Wizards.WizardUtilities.WizardMode.WizardAdd
				'Set the properties of the discount.
				Me.Coupon.CouponType = Coupon.CouponTypes.PercentDiscountMaxAmount
				Me.Coupon.IsOpenDollar = False
				' From here on, each percent-with-limit handler clears qualifiers before choosing
				' items.
				Me.Coupon.Qualifiers.Clear(True)
				Me.Coupon.CompQuantity = 0

				Me.Frame.WizardSession("SelectCouponItemMode") = True
				Me.Frame.WizardSession("SelectCouponItemNextPage") = GetType(ButtonItemButtonEnterDescription)
				Me.Frame.WizardSession("ButtonType") = Button.ButtonTypes.Button
				If Me.Frame.WizardSession("ForceRecreateCoupon") IsNot Nothing Then
					Me.Coupon.Button.Item.Prices.Clear(True)
					Me.Frame.Go(GetType(ButtonItemButtonEnterDescription))
				Else
					Me.Frame.go(GetType(ItemSelectItem))
				End If

			Case Wizards.WizardUtilities.WizardMode.WizardCopy, Wizards.WizardUtilities.WizardMode.WizardModify
				Me.Frame.WizardSession("CouponType") = Coupon.CouponTypes.PercentDiscountMaxAmount
				Me.Frame.Go(GetType(CouponSelectCoupon))
		End Select

		Me.Frame.WizardSession("CurrentCoupon") = Me.Coupon
	End Sub

	Private Sub cmdSetPercentWithQualifiers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetPercentWithQualifiers.Click
		Select Case Me.WizardMode
			Case Wizards.WizardUtilities.WizardMode.WizardAdd
				'Set the properties of the discount.
				Me.Coupon.CouponType = Coupon.CouponTypes.PercentWithScreenQualifier
				Me.Coupon.IsOpenDollar = False
				Me.Coupon.Qualifiers.Clear(True)
				Me.Coupon.CompQuantity = 0

				Me.Frame.WizardSession("SelectCouponItemMode") = True
				Me.Frame.WizardSession("SelectCouponItemNextPage") = GetType(ButtonItemButtonEnterDescription)
				' The only handler that stores a ButtonType other than Button.ButtonTypes.Button.
				Me.Frame.WizardSession("ButtonType") = Button.ButtonTypes.PercentDiscoutWithScreenQualifier
				If Me.Frame.WizardSession("ForceRecreateCoupon") IsNot Nothing Then
					Me.Coupon.Button.Item.Prices.Clear(True)
					Me.Frame.Go(GetType(ButtonItemButtonEnterDescription))
				Else
					Me.Frame.go(GetType(ItemSelectItem))
				End If

			Case Wizards.WizardUtilities.WizardMode.WizardCopy, Wizards.WizardUtilities.WizardMode.WizardModify
				Me.Frame.WizardSession("CouponType") = Coupon.CouponTypes.PercentWithScreenQualifier
				Me.Frame.Go(GetType(CouponSelectCoupon))
		End Select

		Me.Frame.WizardSession("CurrentCoupon") = Me.Coupon
	End Sub

	Private Sub cmdSetPercentReportAsDiscount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetPercentReportAsDiscount.Click
		Select Case Me.WizardMode
			Case Wizards.WizardUtilities.WizardMode.WizardAdd
				'Set the properties of the discount.
				Me.Coupon.CouponType = Coupon.CouponTypes.PercentDiscountReportAsDiscount
				Me.Coupon.IsOpenDollar = False
				' Differs from cmdSetPercentMaxAmount only in the coupon type it assigns.
				Me.Coupon.Qualifiers.Clear(True)
				Me.Coupon.CompQuantity = 0

				Me.Frame.WizardSession("SelectCouponItemMode") = True
				Me.Frame.WizardSession("SelectCouponItemNextPage") = GetType(ButtonItemButtonEnterDescription)
				Me.Frame.WizardSession("ButtonType") = Button.ButtonTypes.Button

				If Me.Frame.WizardSession("ForceRecreateCoupon") IsNot Nothing Then
					Me.Coupon.Button.Item.Prices.Clear(True)
					Me.Frame.Go(GetType(ButtonItemButtonEnterDescription))
				Else
					Me.Frame.go(GetType(ItemSelectItem))
				End If

			Case Wizards.WizardUtilities.WizardMode.WizardCopy, Wizards.WizardUtilities.WizardMode.WizardModify
				Me.Frame.WizardSession("CouponType") = Coupon.CouponTypes.PercentDiscountReportAsDiscount
				Me.Frame.Go(GetType(CouponSelectCoupon))
		End Select

		Me.Frame.WizardSession("CurrentCoupon") = Me.Coupon
	End Sub

	Private Sub cmdOpenPercentMaxAmount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenPercentMaxAmount.Click
		Select Case Me.WizardMode
			Case Wizards.WizardUtilities.WizardMode.WizardAdd
				'Set the properties of the discount.
				Me.Coupon.CouponType = Coupon.CouponTypes.OpenPercentMaxAmt
				Me.Coupon.IsOpenDollar = False
				' Same Add-mode sequence as the other percent handlers, with the OpenPercentMaxAmt
				' type.
				Me.Coupon.Qualifiers.Clear(True)
				Me.Coupon.CompQuantity = 0

				Me.Frame.WizardSession("SelectCouponItemMode") = True
				Me.Frame.WizardSession("SelectCouponItemNextPage") = GetType(ButtonItemButtonEnterDescription)
				Me.Frame.WizardSession("ButtonType") = Button.ButtonTypes.Button
				If Me.Frame.WizardSession("ForceRecreateCoupon") IsNot Nothing Then
					Me.Coupon.Button.Item.Prices.Clear(True)
					Me.Frame.Go(GetType(ButtonItemButtonEnterDescription))
				Else
					Me.Frame.go(GetType(ItemSelectItem))
				End If

			Case Wizards.WizardUtilities.WizardMode.WizardCopy, Wizards.WizardUtilities.WizardMode.WizardModify
				Me.Frame.WizardSession("CouponType") = Coupon.CouponTypes.OpenPercentMaxAmt
				Me.Frame.Go(GetType(CouponSelectCoupon))
		End Select

		Me.Frame.WizardSession("CurrentCoupon") = Me.Coupon
	End Sub

#End Region

#Region " Control Methods "

	''' <summary>
	''' Titles depend on mode, with Copy sharing the "Adding" header of Add; a mode matching no Case
	''' leaves the current titles as they were, while the images below are set in every mode.
	''' </summary>
	Private Sub SetPropertiesFromResource()
		Select Case Me.WizardMode
			Case Wizards.WizardUtilities.WizardMode.WizardAdd
				Me.Title = "What type of discount do you want to create?"
				Me.HeaderTitle = "Adding"
			Case Wizards.WizardUtilities.WizardMode.WizardModify
				Me.Title = "What type of discount do you want to manage?"
				Me.HeaderTitle = "Managing"
				' Only Modify reloads the concept's coupons, and because this runs on page entry
				' the reload repeats on each return to the page.
				Me.Concept.LoadCoupons(False)
			Case Wizards.WizardUtilities.WizardMode.WizardCopy
				Me.Title = "What type of discount do you want to copy?"
				Me.HeaderTitle = "Adding"
		End Select

		' All nine buttons get the same image, so they are told apart only by their text.
		Me.cmd100Percent.Image = Resources.Discounts.Images.discount_add_48x48
		Me.cmdOpenDollarReportAsDiscount.Image = Resources.Discounts.Images.discount_add_48x48
		Me.cmdOpenDollarMaxAmount.Image = Resources.Discounts.Images.discount_add_48x48
		Me.cmdSetPercentReportAsDiscount.Image = Resources.Discounts.Images.discount_add_48x48
		Me.cmdSetPercentMaxAmount.Image = Resources.Discounts.Images.discount_add_48x48
		Me.cmdSetPercentWithQualifiers.Image = Resources.Discounts.Images.discount_add_48x48
		Me.cmdOpenPercentMaxAmount.Image = Resources.Discounts.Images.discount_add_48x48
		Me.cmdLinkToDiscount.Image = Resources.Discounts.Images.discount_add_48x48
		Me.SingleItem.Image = Resources.Discounts.Images.discount_add_48x48
	End Sub

#End Region

End Class
