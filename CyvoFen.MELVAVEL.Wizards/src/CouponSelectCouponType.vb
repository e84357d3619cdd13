' A wizard page for choosing a coupon type, where the first five buttons' handlers branch on the
' wizard mode held in the session. In add mode a handler edits the session's coupon (type,
' open-dollar flag, qualifiers, comp quantity), sets session keys for the later pages, and goes to
' item selection, or straight to the description page when "ForceRecreateCoupon" is present. In
' copy or modify mode it only records the chosen type under "CouponType" and goes to
' CouponSelectCoupon. Entering the page refreshes its title, help text and button images, and in
' modify mode reloads the concept's coupons. The properties read the session on every access, so
' "ConceptRef", "CouponRef" and "WizardMode" must be stored before this page is shown.
Imports CyvoFen.MELVAVEL.DataObjects
Imports log4net
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard

Public Class CouponSelectCouponType

#Region "properties"

    ''' <summary>
    ''' Looked up in the session on each access rather than held in a field, so a different concept
    ''' stored under "ConceptRef" is picked up at once.
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    ''' <summary>
    ''' Looked up in the session under "CouponRef" each time; all add-mode edits below go through
    ''' this property.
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

#End Region


#Region "Page Events"

    ''' <summary>
    ''' Fill the wizard frame's content area.
    ''' </summary>
    Private Sub CouponSelectCouponType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Runs on every entry to the page, so the titles and the modify-mode coupon reload are redone
    ''' when the user comes back to it.
    ''' </summary>
    Private Sub CouponSelectCouponType_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        SetPropertiesFromResource()
    End Sub

#End Region

#Region "methods"

    ''' <summary>
    ''' Wired to cmdBOGOCoupon.Click.
    ''' </summary>
    Private Sub cmdCompCoupon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBOGOCoupon.Click
        Dim cq As CouponQualifier
        Dim i As Integer
        Select Case WizardMode
            Case WizardUtilities.WizardMode.WizardAdd

                Coupon.CouponType = Coupon.CouponTypes.CompCheckItemCoupon
                Coupon.IsOpenDollar = False
                ' The qualifiers are cleared before two new ones are added, so clicking the button
                ' again does not pile up qualifiers.
                Coupon.Qualifiers.Clear(True)
                Coupon.CompQuantity = 1
                ' Creates qualifiers with sequence numbers 1 and 2, both empty until the later
                ' pages fill them.
                For i = 1 To 2
                    cq = New CouponQualifier
                    cq.SequenceNumber = i
                    Coupon.Qualifiers.Add(cq)
                Next
                ' The later pages start on qualifier group 0.
                Frame.WizardSession.Item("QualifierGroup") = 0
                'coupon qualifiers
                Frame.WizardSession.Item("SelectCouponItemMode") = True
                'if I'm in BOGO mode, skip right to the description page.
                Frame.WizardSession.Item("SelectCouponItemNextPage") = GetType(ButtonItemButtonEnterDescription)
                Frame.WizardSession.Item("ButtonType") = Button.ButtonTypes.Coupon
                ' Only the presence of "ForceRecreateCoupon" is tested, so any stored value, even
                ' False, skips item selection.
                If Frame.WizardSession.Item("ForceRecreateCoupon") Is Nothing Then
                    Frame.Go(GetType(ItemSelectItem))
                Else
                    Frame.Go(GetType(ButtonItemButtonEnterDescription))
                End If


            Case WizardUtilities.WizardMode.WizardCopy, WizardUtilities.WizardMode.WizardModify
                ' In copy or modify mode the coupon is left untouched. Instead, a two-row table of
                ' group qualifiers numbered 0 and 1 is passed on under "Qualifiers.DataTable",
                ' zero-based unlike the sequence numbers 1 and 2 above.
                Dim dt As New DataTable
                Frame.WizardSession("CouponType") = Coupon.CouponTypes.CompCheckItemCoupon
                With dt
                    .Columns.Add("QualifierName", GetType(String))
                    .Columns.Add("QualifierNumber", GetType(Integer))
                End With
                dt.Rows.Add("Group Qualifier 1", 0)
                dt.Rows.Add("Group Qualifier 2", 1)
                Frame.WizardSession("Qualifiers.DataTable") = dt
                Frame.Go(GetType(CouponSelectCoupon))
        End Select
    End Sub

    ''' <summary>
    ''' Comp coupon: same routing as the BOGO branch, but with comp quantity 0 and no qualifiers
    ''' created.
    ''' </summary>
    Private Sub cmdComp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdComp.Click
        Select Case WizardMode
            Case WizardUtilities.WizardMode.WizardAdd

                Coupon.CouponType = Coupon.CouponTypes.Comp
                Coupon.IsOpenDollar = False
                Coupon.Qualifiers.Clear(True)
                Coupon.CompQuantity = 0

                ' "QualifierGroup" and "IsOpenDollar" are not set here, so any value left by an
                ' earlier pass through the wizard stays in the session.
                Frame.WizardSession.Item("SelectCouponItemMode") = True
                Frame.WizardSession.Item("SelectCouponItemNextPage") = GetType(ButtonItemButtonEnterDescription)
                Frame.WizardSession.Item("ButtonType") = Button.ButtonTypes.Coupon
                If Frame.WizardSession.Item("ForceRecreateCoupon") Is Nothing Then
                    Frame.Go(GetType(ItemSelectItem))
                Else
                    Frame.Go(GetType(ButtonItemButtonEnterDescription))
                End If

            Case WizardUtilities.WizardMode.WizardCopy, WizardUtilities.WizardMode.WizardModify

                Frame.WizardSession("CouponType") = Coupon.CouponTypes.Comp
                Frame.Go(GetType(CouponSelectCoupon))
        End Select

    End Sub

    ''' <summary>
    ''' The session flag is cleared before the mode check, so it is reset in add, copy and modify
    ''' mode alike.
    ''' </summary>
    Private Sub cmdPrevailingCoupon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevailingCoupon.Click

        Frame.WizardSession.Item("IsOpenDollar") = False
        Select Case WizardMode
            Case WizardUtilities.WizardMode.WizardAdd

                Coupon.CouponType = Coupon.CouponTypes.Prevailing
                Coupon.IsOpenDollar = False
                ' ClearSettings empties the qualifiers and sets comp quantity to 0, matching the
                ' two lines the Comp branch writes inline.
                ClearSettings()

                Frame.WizardSession.Item("SelectCouponItemMode") = True
                Frame.WizardSession.Item("SelectCouponItemNextPage") = GetType(ButtonItemButtonEnterDescription)
                Frame.WizardSession.Item("ButtonType") = Button.ButtonTypes.Coupon
                If Frame.WizardSession.Item("ForceRecreateCoupon") Is Nothing Then
                    Frame.Go(GetType(ItemSelectItem))
                Else
                    Frame.Go(GetType(ButtonItemButtonEnterDescription))
                End If

            Case WizardUtilities.WizardMode.WizardCopy, WizardUtilities.WizardMode.WizardModify
                Frame.WizardSession("CouponType") = Coupon.CouponTypes.Prevailing
                Frame.Go(GetType(CouponSelectCoupon))
        End Select
    End Sub

    ''' <summary>
    ''' Identical to the prevailing handler except for the coupon type stored.
    ''' </summary>
    Private Sub cmdPriceReductionCoupon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPriceReductionCoupon.Click
        Frame.WizardSession.Item("IsOpenDollar") = False
        Select Case WizardMode
            Case WizardUtilities.WizardMode.WizardAdd
                Coupon.CouponType = Coupon.CouponTypes.PriceReduction
                Coupon.IsOpenDollar = False
                ClearSettings()

                Frame.WizardSession.Item("SelectCouponItemMode") = True
                Frame.WizardSession.Item("SelectCouponItemNextPage") = GetType(ButtonItemButtonEnterDescription)
                Frame.WizardSession.Item("ButtonType") = Button.ButtonTypes.Coupon
                If Frame.WizardSession.Item("ForceRecreateCoupon") Is Nothing Then
                    Frame.Go(GetType(ItemSelectItem))
                Else
                    Frame.Go(GetType(ButtonItemButtonEnterDescription))
                End If

            Case WizardUtilities.WizardMode.WizardCopy, WizardUtilities.WizardMode.WizardModify
                Frame.WizardSession("CouponType") = Coupon.CouponTypes.PriceReduction
                Frame.Go(GetType(CouponSelectCoupon))
        End Select
    End Sub

    ''' <summary>
    ''' Open-dollar coupons are stored as PriceReduction and told apart only by IsOpenDollar = True,
    ''' set both on the coupon and in the session.
    ''' </summary>
    Private Sub cmdOpenDollarCoupon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenDollarCoupon.Click
        Dim cq As CouponQualifier
        Select Case WizardMode
            Case WizardUtilities.WizardMode.WizardAdd
                Coupon.CouponType = Coupon.CouponTypes.PriceReduction
                Coupon.IsOpenDollar = True
                Frame.WizardSession.Item("IsOpenDollar") = True
                ' ClearSettings must run before the quantity and the qualifier below are set;
                ' called afterwards it would reset the quantity to 0 and remove the new qualifier.
                ClearSettings()
                ' Comp quantity 1 with a single qualifier numbered 1, compared with 0 and none for
                ' price reduction.
                Coupon.CompQuantity = 1

                cq = New CouponQualifier
                cq.SequenceNumber = 1
                Coupon.Qualifiers.Add(cq)
                Frame.WizardSession.Item("QualifierGroup") = 0

                Frame.WizardSession.Item("SelectCouponItemMode") = True
                Frame.WizardSession.Item("SelectCouponItemNextPage") = GetType(ButtonItemButtonEnterDescription)
                Frame.WizardSession.Item("ButtonType") = Button.ButtonTypes.Coupon
                ' The branches are written in the reverse order of the other handlers, but the
                ' routing is the same: description page if "ForceRecreateCoupon" exists, item
                ' selection otherwise.
                If Not Frame.WizardSession.Item("ForceRecreateCoupon") Is Nothing Then
                    Frame.Go(GetType(ButtonItemButtonEnterDescription))
                Else
                    Frame.Go(GetType(ItemSelectItem))
                End If

            Case WizardUtilities.WizardMode.WizardCopy, WizardUtilities.WizardMode.WizardModify
                Frame.WizardSession("CouponType") = Coupon.CouponTypes.PriceReduction
                Frame.WizardSession("IsOpenDollar") = True
                Frame.Go(GetType(CouponSelectCoupon))
        End Select
        ' This sits after End Select, so it runs in every mode, and also when the mode matches no
        ' case.
        Frame.WizardSession("CurrentCoupon") = Coupon
    End Sub

    Private Sub cmdDiscounts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDiscounts.Click
        ' No mode check; the discount wizard starts from CouponSelectCompType whatever the current
        ' mode is.
        Frame.Go(GetType(CouponSelectCompType))
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

#End Region

#Region "helper methods"

    ''' <summary>
    ''' Title is first given a default, and each listed mode then overwrites it; a mode not covered
    ''' by the Select keeps that default and the existing HeaderTitle.
    ''' </summary>
    Private Sub SetPropertiesFromResource()
        Title = "What type of coupon do you want to create?"
        lnkHelp.Text = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Text.SelectCouponType_HelpLinkText
        Frame.HelpDialog.Title = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Text.SelectCouponType_HelpLinkText
        Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Text.SelectCouponType_HelpText
        cmdBOGOCoupon.Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Green_Add_48x48
        cmdComp.Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Green_Add_48x48
        cmdPrevailingCoupon.Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Green_Add_48x48
        cmdPriceReductionCoupon.Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Green_Add_48x48
        cmdOpenDollarCoupon.Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Green_Add_48x48
        cmdDiscounts.Image = CyvoFen.MELVAVEL.Wizards.Resources.Discounts.Images.discount_add_48x48

        Select Case WizardMode
            Case WizardUtilities.WizardMode.WizardAdd
                Title = "What type coupon do you want to create?"
                HeaderTitle = "Adding"

            Case WizardUtilities.WizardMode.WizardModify
                Title = "What type of coupon do you want to manage?"
                HeaderTitle = "Managing"
                ' Only modify mode reloads the concept's coupons, and it does so on every entry to
                ' the page, before the user picks a type.
                Concept.LoadCoupons(False)

            Case WizardUtilities.WizardMode.WizardCopy
                Title = "What type of coupon do you want to copy?"
                HeaderTitle = "Adding"
        End Select
    End Sub


    ''' <summary>
    ''' Shared by the prevailing, price-reduction and open-dollar handlers; it leaves the coupon
    ''' type and the open-dollar flag alone, so callers set those themselves.
    ''' </summary>
    Private Sub ClearSettings()

        Coupon.Qualifiers.Clear(True)
        Coupon.CompQuantity = 0

    End Sub


#End Region

End Class
