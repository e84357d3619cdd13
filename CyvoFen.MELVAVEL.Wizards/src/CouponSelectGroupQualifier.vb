' Wizard page for adding qualifiers to one qualifier group of a coupon. It reads the coupon, the
' zero-based group index and the wizard mode from the wizard session. It sends the user to the
' minor-category or modifier pages to fill the group, recording "LastPage" before each jump. It
' then either advances the shared group index or finishes at the group management page.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports System.ComponentModel
Imports CyvoFen.MELVAVEL.Wizards.Resources.Coupon
Imports CyvoFen.MELVAVEL.Wizards.Resources.Generic
Imports TorreTo.Shell
Imports TorreTo.Data
Imports log4net
Imports System.Windows.Forms

Public Class CouponSelectGroupQualifier

    ''' <summary>
    ''' Each access re-reads the coupon from the session, so changes made on other pages are seen on
    ''' re-entry.
    ''' </summary>
    Private ReadOnly Property Coupon() As Coupon
        Get
            Return Frame.GetSession(Of Coupon)("CouponRef")
        End Get
    End Property

    ''' <summary>
    ''' Zero-based index into Coupon.Qualifiers; the shown code changes it only in
    ''' cmdNextGroup_Click.
    ''' </summary>
    Private ReadOnly Property QualifierGroup() As Integer
        Get
            Return Frame.GetSession(Of Integer)("QualifierGroup")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    Private Sub CouponSelectGroupQualifier_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub CouponSelectGroupQualifier_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageEnter
        SetPropertiesFromResource()
        ' Moving on is allowed only once the current group holds at least one button or minor
        ' category.
        cmdNextGroup.Enabled = Coupon.Qualifiers(QualifierGroup).Buttons.Count <> 0 OrElse Coupon.Qualifiers(QualifierGroup).MinorCategories.Count <> 0
    End Sub

    ''' <summary>
    ''' This button will run a loop for the wizard to allow the user to add multiple qualifier groups to the coupon. 
    ''' </summary>
    Private Sub cmdAddQualifierFromMinorCategory_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAddQualifierFromMinorCategory.Click
        ' Stores this page's marker in the session before navigating, so the target page can read
        ' where it was opened from.
        Frame.WizardSession("LastPage") = "RegularGroupQualifier"
        Frame.Go(GetType(CouponSelectMinorCategories))
    End Sub

    Private Sub cmdAddQualifierFromOrderScreen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAddQualifierFromModifierGroup.Click
        Frame.WizardSession("LastPage") = "RegularGroupQualifier"
        Frame.Go(GetType(CouponSelectModifier))
    End Sub

    Private Sub cmdNextGroup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNextGroup.Click

        ' With 3 groups and index 1, 2 <= 2 holds, so the index becomes 2 and the alternate page
        ' opens; at index 2, 3 <= 2 fails and management opens.
        If Frame.WizardSession("QualifierGroup") + 1 <= Coupon.Qualifiers.Count - 1 Then
            'this will increment the group for the selection management dialog to process the next group
            Frame.WizardSession("QualifierGroup") += 1
            Frame.Go(GetType(CouponSelectAlternateGroupQualifier))
        Else
            Frame.Go(GetType(CouponManageGroupQualifiers))
        End If
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Frame.HelpDialog.Show()
        Return
    End Sub

    Private Sub SetPropertiesFromResource()
        ' The index is shown one-based, so index 0 of 3 groups reads "group 1 of 3".
        Title = String.Format("Add coupon qualifiers to group {0} of {1}", QualifierGroup + 1, Coupon.Qualifiers.Count)

        If WizardMode = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format(Global.CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Managing, Coupon.Name)
        Else
            HeaderTitle = String.Format(Global.CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Adding, Coupon.Name)
        End If

        lnkHelp.Text = Global.CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Text.SelectGroupQualifier_HelpLinkText
        Frame.HelpDialog.Title = Global.CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Text.SelectGroupQualifier_HelpLinkText
        Frame.HelpDialog.HelpText = Global.CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Text.SelectGroupQualifier_HelpText

        ' This matches the last-group test in cmdNextGroup_Click, so the button text reflects
        ' where clicking will lead.
        If QualifierGroup = Coupon.Qualifiers.Count - 1 Then
            cmdNextGroup.Text = "I'm done adding qualifiers"
        Else
            cmdNextGroup.Text = "Take me to the next group"
        End If

        lblDescription.Text = String.Format(Global.CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Text.SelectGroupQualifier_lblDescription, Coupon.Qualifiers.Count)

        cmdAddQualifierFromMinorCategory.Image = Resources.Coupon.Images.Coupon_Blue_Right_48x48
        cmdAddQualifierFromModifierGroup.Image = Resources.Coupon.Images.Coupon_Blue_Right_48x48
        cmdNextGroup.Image = Resources.Coupon.Images.Coupon_Green_Right_48x48
    End Sub
End Class
