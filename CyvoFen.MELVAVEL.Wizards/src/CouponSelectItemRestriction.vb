''' <summary>
''' Wizard page asking whether a coupon is limited to a single menu item. It does not use a next
''' page; its two buttons send the frame straight to a follow-up page. Its header names the coupon
''' from the session and says whether it is being added or managed.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class CouponSelectItemRestriction
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

    Private ReadOnly Property Coupon() As Cyvofen.MELVAVEL.DataObjects.Coupon
        Get
            Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Coupon)("CouponRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    Private Sub CouponSelectItemRestriction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub CouponSelectItemRestriction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.SetPropertiesFromResources()
    End Sub

    Private Sub cmdSingleItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSingleItem.Click
        ' Restricting to one item leads to the project selection page.
        Me.Frame.Go(GetType(CouponSelectProject))
    End Sub

    Private Sub cmdMultipleItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMultipleItems.Click
        ' The multiple-items choice skips project selection and goes to the minimum purchase page.
        Me.Frame.Go(GetType(CouponEnterMinimumPurchase))
    End Sub

    Private Sub SetPropertiesFromResources()
        Me.Title = "Can this coupon be used for any menu button?"

        ' Reads the session key directly; this gives the same value as the WizardMode property.
        ' The header text here is written as literals rather than taken from resources.
        If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format("Managing '{0}'", Coupon.Name)
        Else
            Me.HeaderTitle = String.Format("Adding '{0}'", Coupon.Name)
        End If
        ' Both choices use the same button image.
        cmdSingleItem.Image = Resources.Coupon.Images.Coupon_Green_Right_48x48
        cmdMultipleItems.Image = Resources.Coupon.Images.Coupon_Green_Right_48x48
    End Sub
End Class
