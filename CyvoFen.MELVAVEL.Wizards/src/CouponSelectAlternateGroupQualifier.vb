Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' The group qualifier page for every other group. It alternates with CouponSelectGroupQualifier,
''' so moving to the next group always enters a different page; the qualifier pages come back here
''' when "LastPage" says "RegularGroupQualifier" was not the page that sent them.
''' </summary>
Public Class CouponSelectAlternateGroupQualifier

    Private ReadOnly Property Coupon() As Coupon
        Get
            Return Frame.GetSession(Of Coupon)("CouponRef")
        End Get
    End Property

    ''' <summary>
    ''' This zero-based index into Coupon.Qualifiers is set by whichever page sent the user here.
    ''' </summary>
    Private ReadOnly Property QualifierGroup() As Integer
        Get
            Return Frame.GetSession(Of Integer)("QualifierGroup")
        End Get
    End Property

    Private Sub CouponSelectAlternateGroupQualifier_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub CouponSelectAlternateGroupQualifier_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        ' The title shows the index as 1-based. With QualifierGroup 1 and 3 qualifiers, it reads
        ' "group 2 of 3".
        Title = String.Format("Add coupon qualifiers to group {0} of {1}", QualifierGroup + 1, Coupon.Qualifiers.Count)
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, Coupon.Name)
        Else
            HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, Coupon.Name)
        End If
        lnkHelp.Text = Resources.Coupon.Text.SelectGroupQualifier_HelpLinkText
        Frame.HelpDialog.Title = lnkHelp.Text
        Frame.HelpDialog.HelpText = Resources.Coupon.Text.SelectGroupQualifier_HelpText
        lblDescription.Text = String.Format(Resources.Coupon.Text.SelectGroupQualifier_lblDescription, Coupon.Qualifiers.Count)
        ' On the last group, the button offers to finish instead of moving on.
        cmdNextGroup.Text = If(QualifierGroup = Coupon.Qualifiers.Count - 1, "I'm done adding qualifiers", "Take me to the next group")
        cmdAddQualifierFromMinorCategory.Image = Resources.Coupon.Images.Coupon_Blue_Right_48x48
        cmdAddQualifierFromModifierGroup.Image = Resources.Coupon.Images.Coupon_Blue_Right_48x48
        cmdNextGroup.Image = Resources.Coupon.Images.Coupon_Green_Right_48x48
        ' Moving on is only allowed once the current group holds at least one button or minor
        ' category.
        cmdNextGroup.Enabled = Coupon.Qualifiers(QualifierGroup).Buttons.Count <> 0 OrElse Coupon.Qualifiers(QualifierGroup).MinorCategories.Count <> 0
    End Sub

    Private Sub cmdAddQualifierFromMinorCategory_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAddQualifierFromMinorCategory.Click
        ' The qualifier pages check this marker to decide which group page to return to.
        Frame.WizardSession("LastPage") = "AlternateGroupQualifier"
        Frame.Go(GetType(CouponSelectMinorCategories))
    End Sub

    Private Sub cmdAddQualifierFromModifierGroup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAddQualifierFromModifierGroup.Click
        Frame.WizardSession("LastPage") = "AlternateGroupQualifier"
        Frame.Go(GetType(CouponSelectModifier))
    End Sub

    Private Sub cmdNextGroup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNextGroup.Click
        ' This is true whenever the current group is not the last one. From index 1 of 3, it moves
        ' to index 2 on the regular page. From index 2, it goes to CouponManageGroupQualifiers.
        If QualifierGroup + 1 <= Coupon.Qualifiers.Count - 1 Then
            Frame.WizardSession("QualifierGroup") = QualifierGroup + 1
            ' The next group opens on the other page of the pair, so the page being entered is
            ' always a different one.
            Frame.Go(GetType(CouponSelectGroupQualifier))
        Else
            Frame.Go(GetType(CouponManageGroupQualifiers))
        End If
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

End Class
