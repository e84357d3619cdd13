''' <summary>
''' A wizard page that lets the user choose what to do with the coupon stored in the wizard session
''' under "CouponRef": edit its settings, change its item, manage its qualifiers, or change its
''' type. Each time the page is entered, it fills in the titles, button images and descriptions from
''' that coupon. It also enables or disables the qualifiers button according to the coupon type.
''' Each click handler writes flags into Frame.WizardSession for later pages to read, then calls
''' Frame.Go to move on. A coupon must already be in the session before the page is entered, because
''' the setup reads its name and type without checking for Nothing.
''' </summary>
Public Class CouponSelectManageAction

    ''' <summary>
    ''' Reads and writes the session entry "CouponRef", so the coupon is shared through the session
    ''' with other pages rather than held by this page.
    ''' </summary>
    Public Property Coupon() As Cyvofen.MELVAVEL.DataObjects.Coupon
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Coupon)("CouponRef")
        End Get
        Set(ByVal value As Cyvofen.MELVAVEL.DataObjects.Coupon)
            Frame.WizardSession.Item("CouponRef") = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing when the session has no coupon; otherwise it follows the coupon's Button to
    ''' its Item, which can itself be Nothing.
    ''' </summary>
    Private ReadOnly Property Item() As Cyvofen.MELVAVEL.DataObjects.Item
        Get
            If Coupon IsNot Nothing Then
                Return Me.Coupon.Button.Item
            Else
                Return Nothing
            End If
        End Get
    End Property

#Region "Support Functions"

    ''' <summary>
    ''' Builds the page text from the session coupon and runs on every page entry, so the
    ''' descriptions show the coupon's current state.
    ''' </summary>
    Private Sub SetPropertiesFromResources()
        Dim CouponTypeString As String = ""

        Me.HeaderTitle = String.Format("Managing '{0}'", Me.Coupon.Name)
        ' Reads the same session entry that backs the Coupon property.
        Me.Title = String.Format("What do you want to do with '{0}'?", Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Coupon)("CouponRef").Name)

        cmdManageAllSettings.Description = "Settings include name, description and comp properties."


        ' When the coupon has no item, the change-item description keeps whatever text it already
        ' had.
        If Item IsNot Nothing Then

            cmdChangeItem.Description = String.Format("Current item: {0} - '{1}'<br>{2}", Item.Number, Item.Name, Item.Description)

        End If

        cmdManageAllSettings.Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Settings_48x48
        cmdChangeItem.Image = CyvoFen.MELVAVEL.Wizards.Resources.Items.Images.items_settings_48x48
        cmdChangeCoupontType.Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Settings_48x48
        cmdManageCouponQualifiers.Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Green_Right_48x48


        ' Turns the coupon type into a display label; a type not listed here leaves the empty
        ' string, so the description would read "It is currently of type: ''".
        Select Case Coupon.CouponType
            Case Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.BOGO
                CouponTypeString = "BOGO"
            Case Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.Comp
                CouponTypeString = "Comp"
            Case Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.Conditional
                CouponTypeString = "Conditional"
            Case Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.CustomPricing
                CouponTypeString = "Prevailing Value"
            ' Price reduction is split by IsOpenDollar: True shows "Open Dollar" and False shows
            ' "Price Reduction".
            Case Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.PriceReduction
                If Coupon.IsOpenDollar Then
                    CouponTypeString = "Open Dollar"
                Else
                    CouponTypeString = "Price Reduction"
                End If
            Case Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.LinkedDiscount
                CouponTypeString = "Link to Discount"
            Case Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.CompDiscount
                CouponTypeString = "100% Comp"
            Case Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.OpenDollarDiscount
                CouponTypeString = "Open$ Discount w/Max $ Amount"
            Case Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.OpenDollarDiscountWithoutMaxAmount
                CouponTypeString = "Open$ Discount 5.35*"
            Case Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.PercentDiscount
                CouponTypeString = "Fixed% Discount"
            Case Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.PercentDiscountWithMaxAmount
                CouponTypeString = "Fixed% Discount w/Max $ Amount"
            Case Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.ClubCardDiscount
                CouponTypeString = "Fixed% Discount w/Screen Qualifiers"
            Case Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.OpenPercentDiscountWithMaxAmount
                CouponTypeString = "Open% Discount w/Max $ Amount"
        End Select


        cmdChangeCoupontType.Description = String.Format("I want to change the comp type.<br>It is currently of type: '{0}'", CouponTypeString)

    End Sub

#End Region

#Region "Wizard Page Events"

    Private Sub CouponSelectManageAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Every page entered through Load starts the qualifiers-only flag as False, so later pages
        ' read a defined value until a click handler overwrites it.
        Me.Dock = DockStyle.Fill

        ' When users choose to go through manage qualifiers only branch of the wizard, we set this as TRUE
        Frame.WizardSession.Add("ManageQualifiersOnly", False)

    End Sub

    ''' <summary>
    ''' The text is refreshed first, then the qualifiers button state is decided from the coupon
    ''' type.
    ''' </summary>
    Private Sub CouponSelectManageAction_WizardPageEnter(sender As Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()

        ' Determine if you can enable the manage qualifier button
        Select Case Coupon.CouponType
            ' All of these discount types disable the qualifiers button.
            Case Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.CompDiscount, Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.OpenDollarDiscount, Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.OpenDollarDiscountWithoutMaxAmount, Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.PercentDiscount, Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.PercentDiscountWithMaxAmount, Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.LinkedDiscount, Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.OpenPercentDiscountWithMaxAmount, Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.ClubCardDiscount
                cmdManageCouponQualifiers.Enabled = False
            Case Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.PriceReduction
                ' A price reduction disables the button only when it is not open dollar and has no
                ' qualifiers. An open-dollar coupon, or a fixed one with two qualifiers, keeps it
                ' enabled.
                If Coupon.CouponType = Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.PriceReduction AndAlso Coupon.IsOpenDollar = False AndAlso Coupon.Qualifiers.Count = 0 Then _
                    cmdManageCouponQualifiers.Enabled = False Else cmdManageCouponQualifiers.Enabled = True
            ' BOGO, Comp, Conditional, CustomPricing and any type not named above enable the
            ' button.
            Case Else
                cmdManageCouponQualifiers.Enabled = True
        End Select

    End Sub

#End Region

#Region "Buttons and Clicks"

    ''' <summary>
    ''' Resets the qualifier group to 0 and clears the qualifiers-only flag, so the following pages
    ''' run the full settings path starting at the description page.
    ''' </summary>
    Private Sub cmdManageAllSettings_Click(sender As System.Object, e As System.EventArgs) Handles cmdManageAllSettings.Click
        Frame.WizardSession("QualifierGroup") = 0
        Frame.WizardSession("ManageQualifiersOnly") = False

        Frame.Go(GetType(ButtonItemButtonEnterDescription))

    End Sub

    ''' <summary>
    ''' Leaves these values for the item selection page: coupon item mode, CouponSaveExit as the
    ''' page to continue to, and a Menu button type.
    ''' </summary>
    Private Sub cmdChangeItem_Click(sender As System.Object, e As System.EventArgs) Handles cmdChangeItem.Click

        Frame.WizardSession("SelectCouponItemMode") = True
        Frame.WizardSession("SelectCouponItemNextPage") = GetType(CouponSaveExit)
        Frame.WizardSession("ButtonType") = Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.Menu
        Frame.Go(GetType(ItemSelectItem))

    End Sub

    ''' <summary>
    ''' Resets the qualifier group like the settings path, but sets the qualifiers-only flag to True
    ''' before going to the qualifier type page.
    ''' </summary>
    Private Sub cmdManageCouponQualifiers_Click(sender As System.Object, e As System.EventArgs) Handles cmdManageCouponQualifiers.Click
        Frame.WizardSession("QualifierGroup") = 0
        Frame.WizardSession("ManageQualifiersOnly") = True

        Frame.Go(GetType(CouponSelectQualifierType))

    End Sub

    ''' <summary>
    ''' Changing the type first clears the coupon's existing qualifiers. It then switches the wizard
    ''' to add mode and sets ForceRecreateCoupon, so the type selection page works as if the coupon
    ''' were being created.
    ''' </summary>
    Private Sub cmdChangeCoupontType_Click(sender As System.Object, e As System.EventArgs) Handles cmdChangeCoupontType.Click


        Coupon.Qualifiers.Clear(True)

        Frame.WizardSession.Item("WizardMode") = WizardUtilities.WizardMode.WizardAdd
        Frame.WizardSession("ForceRecreateCoupon") = True
        Frame.Go(GetType(CouponSelectCouponType))

    End Sub

#End Region


End Class
