Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' Enters how many items must be bought for the coupon to apply. Each item is one qualifier
''' group, so the coupon gets that many qualifiers and the group pages start with group 0.
''' </summary>
Public Class CouponEnterMinimumPurchase

    ''' <summary>
    ''' Reads the coupon from the "CouponRef" session entry on every access, so this page edits the
    ''' same Coupon object that the other wizard pages read and write.
    ''' </summary>
    Private ReadOnly Property Coupon() As Coupon
        Get
            Return Me.Frame.GetSession(Of Coupon)("CouponRef")
        End Get
    End Property

    Private Sub CouponEnterMinimumPurchase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        MustValidateForm = True
        ' The next page is always CouponSelectGroupQualifier, whatever the entered count is. It
        ' starts at the group index that the leave handler sets.
        NextPage = GetType(CouponSelectGroupQualifier)
    End Sub

    Private Sub CouponEnterMinimumPurchase_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Title = Resources.Coupon.Text.EnterMinimumPurchase_Title
        lblDescription.Text = Resources.Coupon.Text.EnterMinimumPurchase_lblDescription
        lnkHelp.Text = Resources.Generic.Text.HelpLinkText_WhatShouldIDo
        Me.Frame.HelpDialog.Title = lnkHelp.Text
        Me.Frame.HelpDialog.HelpText = Resources.Coupon.Text.EnterMinimumPurchase_HelpText
        If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format("Managing '{0}'", Coupon.Name)
        Else
            HeaderTitle = String.Format("Adding '{0}'", Coupon.Name)
        End If
        lblErrorMessage.Visible = False
        ' Shows the current qualifier count, but never less than 1. A coupon with no qualifiers
        ' shows "1", and one with 3 qualifiers shows "3".
        txtMinimumPurchase.Text = Math.Max(1, Coupon.Qualifiers.Count).ToString
        txtMinimumPurchase.Focus()
    End Sub

    Private Sub CouponEnterMinimumPurchase_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' Qualifiers and QualifierGroup are left untouched when the text fails validation.
        If Not ValidateForm() Then Return
        ' ValidateForm has already checked that the text parses as an Integer greater than 0.
        Dim count As Integer = CInt(txtMinimumPurchase.Text)
        With Coupon.Qualifiers
            ' Adds groups at the end with 1-based sequence numbers. Going from 2 qualifiers to 4
            ' adds SequenceNumber 3 and then 4.
            Do While .Count < count
                .Add(New CouponQualifier() With {.SequenceNumber = Coupon.Qualifiers.Count + 1})
            Loop
            ' Removes groups from the end, so the earlier groups and their contents are kept.
            ' Going from 4 to 2 drops the last two.
            Do While .Count > count
                .Remove(.Item(.Count - 1), True)
            Loop
        End With
        ' QualifierGroup is a zero-based index into Qualifiers, so the group pages start at the
        ' first group.
        Me.Frame.WizardSession("QualifierGroup") = 0
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

    ''' <summary>
    ''' TryParse rejects empty text, decimals and values outside the Integer range, and the second
    ''' check rejects "0" and negative numbers. The result is true only when no message was set.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim amount As Integer
        Dim message As String = String.Empty
        If Not Integer.TryParse(txtMinimumPurchase.Text, amount) Then
            message = "* Please enter a positive whole number."
        ElseIf amount <= 0 Then
            message = "* The number of items must be greater than 0."
        End If
        lblErrorMessage.Text = message
        lblErrorMessage.Visible = message.Length > 0
        If message.Length > 0 Then txtMinimumPurchase.Focus()
        Return message.Length = 0
    End Function

End Class
