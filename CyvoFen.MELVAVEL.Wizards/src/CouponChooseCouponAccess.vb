' A wizard page that asks whether only managers may use the coupon, stored as
' ButtonProperties.RequiresManager. Both the coupon and the button properties come from the
' frame's session under "CouponRef" and "ButtonPropertiesRef", and other pages share them. On
' entry the page sets its wording, loads the options from RequiresManager and picks the next page
' from Coupon.CouponType. On leave it writes the choice back. The coupon must already be in the
' session when the page loads, because SetNextPage reads its type at that point.
Imports CyvoFen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.DataObjects.Coupon
Imports TorreTo.Data

Public Class CouponChooseCouponAccess

    Private ReadOnly Property Coupon() As Coupon
        Get
            Return Frame.GetSession(Of Coupon)("CouponRef")
        End Get
    End Property

    Private ReadOnly Property ButtonProperties() As ButtonProperties
        Get
            Return Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    ''' <summary>
    ''' Unlike the other session properties, this one checks Frame and returns Nothing when there is
    ''' none, instead of calling GetSession on a null frame.
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            If (Not Frame Is Nothing) Then
                Return Frame.GetSession(Of Concept)("ConceptRef")
            Else
                Return Nothing
            End If
        End Get
    End Property

    Private Sub CouponChooseCouponAccess_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
        SetNextPage()
    End Sub

    Private Sub CouponChooseCouponAccess_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResource()
        SetNextPage()
        ' Both options are set from the same Boolean, so exactly one of them is checked when the
        ' page opens.
        optManagerOnly.Checked = ButtonProperties.RequiresManager
        optAllUsers.Checked = Not ButtonProperties.RequiresManager
        SetNextPage()
    End Sub

    ''' <summary>
    ''' If neither option is checked, RequiresManager is left unchanged.
    ''' </summary>
    Private Sub CouponChooseCouponAccess_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        If (optManagerOnly.Checked) Then
            ButtonProperties.RequiresManager = True
        ElseIf (optAllUsers.Checked) Then
            ButtonProperties.RequiresManager = False
        End If
    End Sub

    ''' <summary>
    ''' The default "coupon" wording is set first. The Select below then overwrites it with
    ''' "discount" wording for the percent types and ItemSurchargeByGroup, so these two steps must
    ''' stay in this order.
    ''' </summary>
    Private Sub SetPropertiesFromResource()
        Title = "Do you want managers to only have access to this coupon?"
        Select Case WizardMode
            Case WizardUtilities.WizardMode.WizardAdd
                HeaderTitle = String.Format("Adding '{0}'", Coupon.Name)
            Case WizardUtilities.WizardMode.WizardModify
                HeaderTitle = String.Format("Managing '{0}'", Coupon.Name)
        End Select

        With optManagerOnly
            .Text = "Yes, only managers can access this coupon"
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Blue_Right_48x48
        End With

        With optAllUsers
            .Text = "No, regular POS users can access this coupon"
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Blue_Right_48x48
        End With

        Select Case Coupon.CouponType
            Case CouponTypes.PercentOffCheck, CouponTypes.PercentOffItemByCategory, CouponTypes.PercentOffItemByGroup, CouponTypes.PercentOffItemByItem, CouponTypes.PercentAddToItemByCategory, CouponTypes.PercentAddToItemByGroup, CouponTypes.PercentAddToItemByItem, CouponTypes.PercentAddToCheck, CouponTypes.ItemSurchargeByGroup
                optManagerOnly.Text = "Yes, only managers can access this discount"
                optAllUsers.Text = "No, regular POS users can access this discount"
                Title = "Do you want managers to only have access to this discount?"
        End Select
    End Sub

    ''' <summary>
    ''' Routing depends only on the coupon type. For example, FixedAmountOffItemByItem goes to
    ''' CouponChooseCompOption, PercentOffItemByCategory skips straight to
    ''' CouponChooseCouponReportingDiscount, and PercentOffCheck goes to
    ''' CouponChooseCouponAllowance. A type not listed in any case leaves NextPage as it was before.
    ''' </summary>
    Private Sub SetNextPage()
        Select Case Coupon.CouponType
            Case CouponTypes.FixedAmountOffItemByGroup, CouponTypes.FixedAmountOffItemByItem
                NextPage = GetType(CouponChooseCompOption)
            Case CouponTypes.PercentOffItemByGroup, CouponTypes.PercentOffItemByCategory, CouponTypes.PercentAddToItemByGroup, CouponTypes.PercentAddToItemByCategory, CouponTypes.ItemSurchargeByGroup
                NextPage = GetType(CouponChooseCouponReportingDiscount)
            ' This group mixes fixed, percent, open-dollar and special types that all continue to
            ' the allowance page. Percent types by item or check land here, while percent types by
            ' group or category do not.
            Case CouponTypes.FixedAmountOffItemByAmount, CouponTypes.FixedAmountOffCheck, CouponTypes.PercentOffCheck, CouponTypes.PercentOffItemByItem, CouponTypes.PercentAddToCheck, CouponTypes.PercentAddToItemByItem, _
                CouponTypes.PrevailingValue, CouponTypes.LinkToDiscount, CouponTypes.Percent100, CouponTypes.OpenDollarCanReportAsDiscount, CouponTypes.OpenDollarMaxAmount, CouponTypes.PercentFixedCanReportAsDiscount, CouponTypes.PercentFixedMaxAmount, CouponTypes.PercentOpenMaxAmount, CouponTypes.SingleItem, CouponTypes.PercentFixedWithScreenQualifiers
                NextPage = GetType(CouponChooseCouponAllowance)
        End Select
    End Sub

End Class
