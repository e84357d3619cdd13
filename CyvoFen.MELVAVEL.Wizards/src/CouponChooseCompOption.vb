' A wizard page that asks which item a comp coupon gives away free, the lowest-priced or the
' highest-priced one. The Coupon and WizardMode properties read their objects from the frame's
' session, so this page edits the same coupon that the other pages of the wizard use. On entry the
' page sets its text and loads the radio buttons from Coupon.CompOption. On leave it writes the
' choice back to the coupon. The next page is always CouponChooseCouponAllowance.
Imports CyvoFen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.DataObjects.Coupon
Imports TorreTo.Data

Public Class CouponChooseCompOption

    ''' <summary>
    ''' The coupon is looked up in the session under "CouponRef" on every access, so the setter
    ''' calls in the leave handler change the shared session object rather than a local copy.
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

    Private Sub CouponChooseCompOption_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
        ' NextPage does not depend on any coupon field here, so setting it at load already gives
        ' the wizard a valid target before the page is entered.
        SetNextPage()
    End Sub

    Private Sub CouponChooseCompOption_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetControlText()

        With optLowPrice
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Blue_Right_48x48
            ' Each option is checked from CompOption, so exactly one is checked on entry.
            .Checked = (Coupon.CompOption = CouponOptions.LowestPriceFree)
        End With
        With optHighPrice
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Blue_Right_48x48
            .Checked = (Coupon.CompOption = CouponOptions.HighestPriceFree)
        End With

        SetNextPage()
    End Sub

    ''' <summary>
    ''' If neither option is checked, CompOption keeps its earlier value.
    ''' </summary>
    Private Sub CouponChooseCompOption_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        If (optLowPrice.Checked) Then
            Coupon.CompOption = CouponOptions.LowestPriceFree
        ElseIf (optHighPrice.Checked) Then
            Coupon.CompOption = CouponOptions.HighestPriceFree
        End If
    End Sub

    Private Sub SetNextPage()
        NextPage = GetType(CouponChooseCouponAllowance)
    End Sub

    Private Sub SetControlText()
        Title = "Which item will the customer get for free?"
        ' For any mode other than add or modify, HeaderTitle keeps whatever text it already had.
        Select Case WizardMode
            Case WizardUtilities.WizardMode.WizardAdd
                HeaderTitle = String.Format("Adding '{0}'", Coupon.Name)
            Case WizardUtilities.WizardMode.WizardModify
                HeaderTitle = String.Format("Managing '{0}'", Coupon.Name)

        End Select
    End Sub

End Class
