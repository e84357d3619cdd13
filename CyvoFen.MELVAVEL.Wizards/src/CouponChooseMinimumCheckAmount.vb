Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
''' <summary>
''' Wizard page that sets Coupon.MinimumCheckAmount, keeps the 'MinimumCheckAmount' session entry in
''' step with it, and picks the next page from the coupon type.
''' </summary>
Public Class CouponChooseMinimumCheckAmount

#Region " Constructor "

    '***************************************************************************************
    ' Constructor 
    '***************************************************************************************
    Public Sub New()

        InitializeComponent()

    End Sub

#End Region

#Region "Private Properties"

    '***************************************************************************************
    ' Property 
    '***************************************************************************************
    Private ReadOnly Property Coupon() As Coupon
        Get
            ' Read from the wizard session on every access and not cached. SetNextPage reads the
            ' same 'CouponRef' entry directly.
            Return Frame.GetSession(Of Coupon)("CouponRef")
        End Get
    End Property

    '***************************************************************************************
    ' Property 
    '***************************************************************************************
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

#End Region

#Region " Control Events "

    '***************************************************************************************
    ' Sets the Wizard dimensions and Next Page 
    '***************************************************************************************
    Private Sub CouponChooseRequiresMinimumAmount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' NextPage is not set on load or page enter. Only option_CheckChanged sets it.
        Dock = DockStyle.Fill

    End Sub

    '***************************************************************************************
    ' Setup on entering the page. 
    '***************************************************************************************
    Private Sub CouponChooseRequiresMinimumAmount_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        ' Set Page properties
        SetPropertiesFromResource()

        ' Set Coupon properties
        optYes.Checked = Coupon.MinimumCheckAmount
        ' optYes is set first. If that raises CheckChanged, the handler writes optYes.Checked back
        ' into the flag, which is the same value, so this line still reads the flag as it was on
        ' entry.
        optNo.Checked = Not Coupon.MinimumCheckAmount

    End Sub
    '***************************************************************************************
    ' Option Checked Change
    '***************************************************************************************
    Private Sub option_CheckChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optYes.CheckChanged, optNo.CheckChanged

        ' Coupon 
        Coupon.MinimumCheckAmount = optYes.Checked

        ' add/remove a session variable 'MinimumCheckAmount'
        If Coupon.MinimumCheckAmount Then
            ' The wizard session variable 'MinimumCheckAmount' need not be valid here.
            ' If it is not present, create it, setting it to the minimum allowed.
            If Not Frame.WizardSession.ContainsKey("MinimumCheckAmount") Then
                ' Seeded with 0 so the key exists even when the item has too few prices to supply
                ' an amount. An entry that is already present is kept as is.
                Frame.WizardSession.Add("MinimumCheckAmount", 0D)
                Const nextIndex As Integer = 2         ' Display amount is in prices(2)
                ' Needs at least three prices. With two or fewer the amount stays 0.
                If Coupon.Button.Item.Prices.Count > nextIndex Then
                    ' Abs turns a negative price into a positive amount, e.g. a price of -25.00
                    ' gives 25.00.
                    Frame.WizardSession("MinimumCheckAmount") = System.Math.Abs(Coupon.Button.Item.Prices(nextIndex).Price)
                End If
            End If
        Else
            ' May be necessary to remove the wizard session variable 'MinimumCheckAmount'
            If Frame.WizardSession.ContainsKey("MinimumCheckAmount") Then
                ' Choosing No drops any entered amount, so choosing Yes again re-seeds it from the
                ' item price rather than restoring it.
                Frame.WizardSession.Remove("MinimumCheckAmount")
            End If
        End If

        ' next page logic
        SetNextPage()

    End Sub
#End Region

#Region "Private Methods"

    '***************************************************************************************
    ' Sets the Page properties based on a resource for display only.
    ' Checkboxes will be set in the WizardPageEnter event.
    '***************************************************************************************
    Private Sub SetPropertiesFromResource()

        ' Page text
        Title = "Is there a minimum check amount required to qualify?"

        ' Set Coupon name
        Select Case WizardMode
            ' Any other mode leaves HeaderTitle as it was.
            Case WizardUtilities.WizardMode.WizardAdd
                HeaderTitle = System.String.Format("Adding '{0}'", Coupon.Name)

            Case WizardUtilities.WizardMode.WizardModify
                HeaderTitle = System.String.Format("Managing '{0}'", Coupon.Name)

        End Select
        ' Options
        With optYes
            ' Replaces the designer text for both options on every page enter.
            .Text = "Yes, a minimum check amount is required to qualify"
            .Description = ""
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Blue_Right_48x48
        End With
        With optNo
            .Text = "No minimum check amount is required to qualify"
            .Description = ""
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Blue_Right_48x48
        End With

    End Sub

    '***************************************************************************************
    ' Sets the Page next page  
    '***************************************************************************************
    Private Sub SetNextPage()


        ' Coupon types not listed here leave NextPage unchanged.
        Select Case Me.Frame.GetSession(Of Coupon)("CouponRef").CouponType

            ' With a minimum amount, every listed type goes first to
            ' CouponEnterMinimumCheckAmount. The types differ only in the page used without one.
            Case Coupon.CouponTypes.PercentageOffDiscount
                ' In Frame 17, 6/3/2014
                ' Check Fee Comp, Modified to Check Coupon
                If Coupon.MinimumCheckAmount Then
                    ' percent deduction comp/coupon , with minimum check amount does not go 
                    ' directly to percent discount page. It's first step is to enter a minimum check amount.
                    Me.NextPage = GetType(CouponEnterMinimumCheckAmount)
                Else
                    ' percent deduction comp/coupon, without minimum check amount, 
                    ' goes directly to percent discount page.
                    Me.NextPage = GetType(CouponEnterPercent)
                End If

            Case Coupon.CouponTypes.CheckFee
                ' In Frame 17, 6/3/2014
                ' Check Fee Comp, Modified to Check Coupon
                If Coupon.MinimumCheckAmount Then
                    ' check fee comp/coupon , with minimum check amount does not go 
                    ' directly to amount deduction page. It's first step is to enter a minimum check amount.
                    Me.NextPage = GetType(CouponEnterMinimumCheckAmount)
                Else
                    ' check fee comp/coupon , without minimum check amount, 
                    ' goes directly to amount deduction page.
                    Me.NextPage = GetType(CouponEnterAmount)
                End If

            Case Coupon.CouponTypes.BuyItemGetItemHalf, Coupon.CouponTypes.BuyItemGetItemDiscount
                ' In Frame 17, 6/3/2014
                ' Buy Item Get Item comp/Coupon, Modified to Check Coupon
                If Coupon.MinimumCheckAmount Then
                    ' buy item get item percent discount comp/coupon , with minimum check amount,
                    ' does not go directly to percent discount page. It's first step is to enter a minimum check amount.
                    Me.NextPage = GetType(CouponEnterMinimumCheckAmount)
                Else
                    ' buy item get item percent discount comp/coupon, without minimum check amount, 
                    ' goes directly to percent discount page.
                    Me.NextPage = GetType(CouponEnterPercent)
                End If

        End Select

    End Sub

#End Region

End Class
