' Edits how many items a coupon comps, working on the coupon held in the wizard session under
' "CouponRef". On page enter the textbox is filled from the coupon and any old error is hidden. On
' page leave the text is written back only if ValidateForm accepts it. The next page is always set
' to the coupon access page, both on load and on every enter.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports TorreTo.Shell.Wizard
Imports TorreTo.Shell
Imports Cyvofen.MELVAVEL.Wizards.Resources

Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities

<System.ComponentModel.ToolboxItem(False)> Partial Public Class CouponEnterCompQuantity
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region " Properties "
    ''' <summary>
    ''' Returns the coupon being modified
    ''' </summary>
    Private ReadOnly Property Coupon() As Coupon
        Get
            Return Me.Frame.GetSession(Of Coupon)("CouponRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardMode)("WizardMode")
        End Get
    End Property
#End Region

#Region " Event Handlers "

    Private Sub CouponEnterCompQuantity_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        MustValidateForm = True
        ' The next page is set here and again on each page enter, so it stays the same whenever
        ' the page is shown.
        Call SetNextPage()
    End Sub

    Private Sub CouponEnterCompQuantity_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Call SetPropertiesFromResource()

        lblErrorMessage.Visible = False

        txtCompQuantity.Text = Coupon.CompQuantity
        txtCompQuantity.Focus()
        Call SetNextPage()

    End Sub

    Private Sub CouponEnterCompQuantity_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        If ValidateForm() Then
            ' Only text that passed validation gets here, so the implicit conversion into
            ' CompQuantity gets a positive whole number.
            Coupon.CompQuantity = txtCompQuantity.Text
        End If
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub
#End Region

#Region " Methods "

    Private Sub SetNextPage()
        NextPage = GetType(CouponChooseCouponAccess)
    End Sub

    Private Sub SetPropertiesFromResource()
        Title = "How many items will be comped with this coupon?"
        lblDescription.Text = Resources.Coupon.Text.EnterCompQuantity_lblDescription
        lnkHelp.Text = Resources.Generic.Text.HelpLinkText_WhatShouldIDo
        Me.Frame.HelpDialog.Title = Resources.Generic.Text.HelpLinkText_WhatShouldIDo
        Me.Frame.HelpDialog.HelpText = Resources.Coupon.Text.EnterCompQuantity_HelpText

        ' The header wording depends on the wizard mode stored in the session: "Managing" for
        ' modify, "Adding" for any other mode.
        If WizardMode = CyvoFen.MELVAVEL.Wizards.WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format("Managing '{0}'", Coupon.Name)
        Else
            HeaderTitle = String.Format("Adding '{0}'", Coupon.Name)
        End If

    End Sub

    Public Overrides Function ValidateForm() As Boolean
        Dim valid As Boolean = True
        Dim amount As Integer = 0
        Dim sb As New System.Text.StringBuilder
        Const startingBullet As String = "* "

        ' TryParse fails for empty text, decimals like "2.5", letters or numbers too large for
        ' Integer.
        If Not Integer.TryParse(txtCompQuantity.Text, amount) Then
            sb.AppendLine(startingBullet & "Please enter a positive whole number.")
            txtCompQuantity.Focus()
            valid = False
        ElseIf CInt(txtCompQuantity.Text) <= 0 Then
            sb.AppendLine(startingBullet & "The amount must be greater than 0.")
            txtCompQuantity.Focus()
            valid = False
        End If
        lblErrorMessage.Text = sb.ToString
        ' The label is shown only when at least one message was added.
        lblErrorMessage.Visible = lblErrorMessage.Text.Length > 0

        Return valid
    End Function
#End Region

End Class
