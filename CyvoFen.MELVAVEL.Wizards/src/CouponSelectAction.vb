''' <summary>
''' Wizard page that offers a choice between adding a coupon and managing the existing coupons of
''' the concept held in the frame session under "ConceptRef". Loading the page requires that
''' concept, loads its coupons and enables the manage button only when at least one coupon exists.
''' Each time the page is entered, its title, button images and help text are set from resources.
''' Each button sets the frame's next page; the manage path also switches the wizard session to
''' modify mode.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class CouponSelectAction

    Private Sub CouponSelectAction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Dock = DockStyle.Fill

        ' The concept must be placed in the session before this page loads, otherwise loading
        ' throws.
        If Me.Frame.GetSession(Of CyvoFen.MELVAVEL.DataObjects.Concept)("ConceptRef") IsNot Nothing Then
            ' Coupons are loaded before Count is read, so the button state follows the loaded
            ' list.
            Me.Frame.GetSession(Of CyvoFen.MELVAVEL.DataObjects.Concept)("ConceptRef").LoadCoupons(False)
            ' With zero coupons only the add path is left open.
            If (Me.Frame.GetSession(Of CyvoFen.MELVAVEL.DataObjects.Concept)("ConceptRef")).Coupons.Count = 0 Then
                Me.cmdManageCoupon.Enabled = False
            Else
                Me.cmdManageCoupon.Enabled = True
            End If
        Else
            Throw New NullReferenceException("You must set the concept reference before loading this wizard")
        End If
    End Sub

    Private Sub CouponSelectAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' Running on every page entry reapplies these texts and images whenever the user comes
        ' back to this page.
        SetPropertiesFromResources()
    End Sub

    Private Sub cmdAddCoupon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddCoupon.Click
        Me.Frame.Go(GetType(CouponSelectCreateAction))
    End Sub

    Private Sub cmdManageCoupon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManageCoupon.Click
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardModify
        ' Clears any CouponType left in the wizard session before moving to the coupon list.
        Me.Frame.WizardSession.Remove("CouponType")
        Me.Frame.Go(GetType(CouponSelectCoupon))
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

#Region "Helper Functions"

    Private Sub SetPropertiesFromResources()
        Me.Title = "What do you want to do?"

        cmdAddCoupon.Image = Resources.Coupon.Images.Coupon_Green_Add_48x48
        cmdManageCoupon.Image = Resources.Coupon.Images.Coupon_Settings_48x48

        Me.lnkHelp.Text = Resources.Coupon.Text.SelectAction_HelpLinkText
        ' The help dialog that lnkHelp opens takes the link's text as its title.
        Me.Frame.HelpDialog.Title = Resources.Coupon.Text.SelectAction_HelpLinkText
        Me.Frame.HelpDialog.HelpText = Resources.Coupon.Text.SelectAction_HelpText
    End Sub

#End Region

End Class
