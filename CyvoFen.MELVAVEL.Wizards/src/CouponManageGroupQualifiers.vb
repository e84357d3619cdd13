Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' Reached after the last qualifier group: add another group, or go on to the project page.
''' </summary>
Public Class CouponManageGroupQualifiers

    Private ReadOnly Property Coupon() As Coupon
        Get
            Return Frame.GetSession(Of Coupon)("CouponRef")
        End Get
    End Property

    Private Sub CouponManageGroupQualifiers_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Any mode other than WizardModify gets the "Adding" header.
    ''' </summary>
    Private Sub CouponManageGroupQualifiers_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        Title = Resources.Coupon.Text.ManageGroupQualifiers_Title
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, Coupon.Name)
        Else
            HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, Coupon.Name)
        End If
        cmdYes.Text = Resources.Coupon.Text.ManageGroupQualifiers_CmdYesText
        cmdYes.Description = Resources.Coupon.Text.ManageGroupQualifiers_CmdYesDescription
        cmdYes.Image = Resources.Coupon.Images.Coupon_Green_Right_48x48
        cmdNo.Text = Resources.Coupon.Text.ManageGroupQualifiers_CmdNoText
        cmdNo.Description = Resources.Coupon.Text.ManageGroupQualifiers_CmdNoDescription
        cmdNo.Image = Resources.Coupon.Images.Coupon_Blue_Right_48x48
    End Sub

    ''' <summary>
    ''' Adds a qualifier group after the last one and fills it on the group page.
    ''' </summary>
    Private Sub cmdYes_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdYes.Click
        ' The new group goes after the existing ones, with the next 1-based sequence number.
        Coupon.Qualifiers.Add(New CouponQualifier() With {.SequenceNumber = Coupon.Qualifiers.Count + 1})
        ' Points the zero-based group index at the new group. With 3 groups, the add makes 4 and
        ' sets QualifierGroup to 3.
        Frame.WizardSession("QualifierGroup") = Coupon.Qualifiers.Count - 1
        ' This always goes to the regular group page, never the alternate one. The group pages
        ' then alternate from here.
        Frame.Go(GetType(CouponSelectGroupQualifier))
    End Sub

    Private Sub cmdNo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNo.Click
        Frame.Go(GetType(CouponSelectProject))
    End Sub

End Class
