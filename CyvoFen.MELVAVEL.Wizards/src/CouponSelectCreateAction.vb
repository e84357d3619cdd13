' Wizard page offering a choice between creating a new coupon and copying an existing one. Loading
' requires a concept stored in the wizard session under "ConceptRef" and enables copying only when
' that concept already has coupons. Each button records a mode under "WizardMode" before
' navigating, and the create path also stores a newly created coupon under "CouponRef" for the
' pages that follow.
Imports System.ComponentModel
Imports TorreTo.Data
Imports TorreTo.Shell.Wizard

''' <summary>
''' Page to indicate whether
'''  1. a brand new comp is to be created or 
'''  2. An existing comp is to be copied.
''' </summary>
<ToolboxItem(False)> _
Partial Public Class CouponSelectCreateAction

#Region "Events"

    Private Sub CouponSelectCreateAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Setup initial view
        Me.Dock = DockStyle.Fill

        If Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef") IsNot Nothing Then
            ' Conditonally Disable Copy Coupon button if no comps exist.
            If Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").Coupons.Count = 0 Then
                cmdCopyCoupon.Enabled = False
            Else
                cmdCopyCoupon.Enabled = True
            End If
        Else
            ' Without a concept neither button can work, so loading fails here instead of showing
            ' the page.
            Throw New NullReferenceException("Concept reference is not set")
        End If
    End Sub

    ''' <summary>
    ''' Runs on every entry, so the frame's help dialog shows this page's title and text while it is
    ''' displayed.
    ''' </summary>
    Private Sub CouponSelectCreateAction_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        ' Set UI Properties from the resources
        SetPropertiesFromResources()
    End Sub

    Private Sub cmdCreateNewCoupon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCreateNewCoupon.Click
        ' Create a new Comp object that will be available to all pages
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardAdd
        ' The concept creates the coupon before navigation, so CouponSelectCouponType can read it
        ' from the session.
        Me.Frame.WizardSession("CouponRef") = Me.Frame. _
            GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").CreateCoupon
        Me.Frame.Go(GetType(CouponSelectCouponType))
    End Sub

    Private Sub cmdCopyCoupon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCopyCoupon.Click
        Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardCopy
        ' Copy mode leaves "CouponRef" unset here and goes to CouponSelectCoupon instead of the
        ' coupon type page.
        Me.Frame.Go(GetType(CouponSelectCoupon))
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Me.Frame.HelpDialog.Show()
    End Sub

#End Region

#Region "Private Functions"

    Private Sub SetPropertiesFromResources()
        ' The title is a literal, while the link text, help content and images come from resource
        ' classes.
        Me.Title = "What type of comp do you want to create?"
        Me.lnkHelp.Text = CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.HelpLinkText_WhatShouldIDo
        Me.Frame.HelpDialog.Title = CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.HelpLinkText_WhatShouldIDo
        Me.Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Text.SelectCreateAction_HelpText
        Me.cmdCreateNewCoupon.Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Green_Add_48x48
        Me.cmdCopyCoupon.Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Search_48x48
    End Sub

#End Region

End Class
