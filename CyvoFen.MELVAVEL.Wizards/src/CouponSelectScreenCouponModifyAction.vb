''' <summary>
''' Offers buttons for managing a coupon's screen button, base settings or item. The two click
''' handlers here take the coupon stored under "CouponRef", put one part of it into the wizard
''' session, and navigate to the page that edits that part. Entering the page only resets the title,
''' the header and each button's description and image.
''' </summary>
Public Class CouponSelectScreenCouponModifyAction

#Region "Page Events"

    Private Sub CouponSelectScreenCouponModifyAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        Me.Title = "Select what you want to manage"
        Me.HeaderTitle = String.Empty

        cmdManageScreenButton.Description = String.Empty
        cmdManageScreenButton.Image = CyvoFen.MELVAVEL.Wizards.Resources.Screens.Images.Screen_Settings

        cmdManageBaseCoupon.Description = String.Empty
        cmdManageBaseCoupon.Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Settings_48x48

        cmdManageItem.Description = String.Empty
        cmdManageItem.Image = CyvoFen.MELVAVEL.Wizards.Resources.Items.Images.items_settings_48x48

    End Sub

#End Region

#Region " Private Methods "

    Private Sub cmdManageBaseCoupon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdManageBaseCoupon.Click

        Dim coupon As Cyvofen.MELVAVEL.DataObjects.Coupon = Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Coupon)("CouponRef")
        ' The session entry is set before Go, so it is already in place when the next page opens.
        Me.Frame.WizardSession("ButtonPropertiesRef") = coupon.Button.Properties
        Me.Frame.Go(GetType(ButtonItemButtonEnterDescription))
        coupon = Nothing

    End Sub

    Private Sub cmdManageItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdManageItem.Click

        ' The same pattern applies here: the coupon button's item goes into the session under
        ' "ItemRef" before navigating.
        Me.Frame.WizardSession("ItemRef") = Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Coupon)("CouponRef").Button.Item
        Me.Frame.Go(GetType(ItemSelectModifyAction))

    End Sub

#End Region

End Class
