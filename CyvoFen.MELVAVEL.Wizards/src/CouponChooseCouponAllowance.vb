' A wizard page that asks whether the coupon may be applied more than once per check, stored in
' the inverse flag Coupon.OnePerCheck. It shares the session coupon and WizardMode with the other
' pages and writes the choice back when the page is left. Its wording switches from "coupon" to
' "discount" for the percent types and ItemSurchargeByGroup. SetNextPage holds most of the
' branching, because this page fans out to many follow-on pages. The route depends on the coupon
' type, on the wizard mode, and on an open-dollar flag.
Imports CyvoFen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.DataObjects.Coupon
Imports TorreTo.Data

Public Class CouponChooseCouponAllowance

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

    Private Sub CouponChooseCouponAllowance_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
        SetNextPage()
    End Sub

    Private Sub CouponChooseCouponAllowance_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResource()
        SetNextPage()
        ' Multiple-use is the inverse of OnePerCheck. For example, OnePerCheck = True checks only
        ' optOneCouponPerCheck. The two options are always set opposite to each other.
        optMultipleCouponsPerCheck.Checked = Not Coupon.OnePerCheck
        optOneCouponPerCheck.Checked = Coupon.OnePerCheck
        ' Calling SetNextPage again after the options are set gives the same result, because
        ' routing reads only session values and never the option controls.
        SetNextPage()
    End Sub

    ''' <summary>
    ''' If neither option is checked, OnePerCheck keeps its earlier value.
    ''' </summary>
    Private Sub CouponChooseCouponAllowance_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        If (optMultipleCouponsPerCheck.Checked) Then
            Coupon.OnePerCheck = False
        ElseIf (optOneCouponPerCheck.Checked) Then
            Coupon.OnePerCheck = True
        End If
    End Sub

    Private Sub SetPropertiesFromResource()
        Title = "Can this coupon be used more than once on a check?"
        Select Case WizardMode
            Case WizardUtilities.WizardMode.WizardAdd
                HeaderTitle = String.Format("Adding '{0}'", Coupon.Name)
            Case WizardUtilities.WizardMode.WizardModify
                HeaderTitle = String.Format("Managing '{0}'", Coupon.Name)
        End Select

        With optMultipleCouponsPerCheck
            .Text = "Yes, this coupon can be used more than once on a check"
            .Description = "POS users will be allowed to apply this coupon more than once per check."
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Blue_Right_48x48
        End With

        With optOneCouponPerCheck
            .Text = "No, this coupon can only be used once on a check"
            .Description = "POS users will only be allowed to apply this coupon once per check."
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Blue_Right_48x48
        End With

        ' These are the same types that get "discount" wording on the access page. Because the
        ' overrides run after the defaults, they must stay below the With blocks above.
        Select Case Coupon.CouponType
            Case CouponTypes.PercentOffCheck, CouponTypes.PercentOffItemByCategory, CouponTypes.PercentOffItemByGroup, CouponTypes.PercentOffItemByItem, CouponTypes.PercentAddToItemByCategory, CouponTypes.PercentAddToItemByGroup, CouponTypes.PercentAddToItemByItem, CouponTypes.PercentAddToCheck, CouponTypes.ItemSurchargeByGroup
                With optMultipleCouponsPerCheck
                    .Text = "Yes, this discount can be used more than once on a check"
                    .Description = "POS users will be allowed to apply this discount more than once per check."
                End With

                With optOneCouponPerCheck
                    .Text = "No, this discount can only be used once on a check"
                    .Description = "POS users will only be allowed to apply this discount once per check."
                End With

                Title = "Can this discount be used more than once on a check?"
        End Select
    End Sub

    Private Sub SetNextPage()
        ' This reads the coupon through the session directly, which is the same object the Coupon
        ' property returns.
        Select Case Frame.GetSession(Of Coupon)("CouponRef").CouponType
            Case CouponTypes.FixedAmountOffItemByGroup
                ' A group-based fixed-amount coupon goes to CouponSelectGroupQualifier only while
                ' it is being added. In modify mode, or any other mode, it goes to
                ' CouponSelectQualifierType instead.
                If (WizardMode = WizardUtilities.WizardMode.WizardAdd) Then
                    NextPage = GetType(CouponSelectGroupQualifier)
                Else
                    NextPage = GetType(CouponSelectQualifierType)
                End If
            Case CouponTypes.FixedAmountOffItemByItem
                NextPage = GetType(CouponEnterMinimumPurchase)
            Case CouponTypes.FixedAmountOffCheck, CouponTypes.PercentFixedMaxAmount, CouponTypes.OpenDollarMaxAmount, CouponTypes.PercentOpenMaxAmount, CouponTypes.PercentFixedWithScreenQualifiers
                NextPage = GetType(CouponEnterAmount)
            Case CouponTypes.FixedAmountOffItemByAmount
                ' The coupon is treated as open-dollar if either the session flag "IsOpenDollar"
                ' or the coupon's own IsOpenDollar is True. Open-dollar coupons skip entering an
                ' amount and go to CouponSelectProject. For example, a session flag of False and
                ' IsOpenDollar = True still routes to CouponSelectProject.
                If (Frame.GetSession(Of Boolean)("IsOpenDollar") OrElse Coupon.IsOpenDollar) Then
                    NextPage = GetType(CouponSelectProject)
                Else
                    NextPage = GetType(CouponEnterAmount)
                End If
            Case CouponTypes.PercentOffCheck, CouponTypes.LinkToDiscount
                NextPage = GetType(CouponChooseDiscountLevel)
            ' PercentOffItemByGroup comes here to the report-as-discount page.
            ' PercentAddToItemByGroup goes below to CouponChooseExcludeFromCheck instead.
            Case CouponTypes.PercentOffItemByGroup, CouponTypes.PercentAddToItemByItem, CouponTypes.PercentOffItemByItem, CouponTypes.PercentAddToCheck, CouponTypes.Percent100, CouponTypes.OpenDollarCanReportAsDiscount, CouponTypes.PercentFixedCanReportAsDiscount, CouponTypes.SingleItem
                NextPage = GetType(CouponChooseReportAsDiscount)
            Case CouponTypes.PrevailingValue
                NextPage = GetType(CouponSelectProject)
            ' The three category and group cases below all reach the same page. Any coupon type
            ' not listed in this Select leaves NextPage unchanged.
            Case CouponTypes.PercentAddToItemByCategory
                NextPage = GetType(CouponChooseExcludeFromCheck)
            Case CouponTypes.PercentOffItemByCategory
                NextPage = GetType(CouponChooseExcludeFromCheck)
            Case CouponTypes.PercentAddToItemByGroup, CouponTypes.ItemSurchargeByGroup
                NextPage = GetType(CouponChooseExcludeFromCheck)
        End Select
    End Sub

End Class
