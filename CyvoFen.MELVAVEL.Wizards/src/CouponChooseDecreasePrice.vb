' A wizard page asks whether a coupon must lower the combined price of its items, and stores the
' answer in the MustDecreasePrice flag of the coupon held in the wizard session. The coupon and
' the wizard mode are fetched from the frame's session under "CouponRef" and "WizardMode", so the
' page works on whatever coupon earlier pages placed there. On entering, the page sets its texts
' and then sets the radio buttons from the flag. On leaving, it writes the chosen button back to
' the flag. The next page is CouponEnterMinimumPurchase, set both at load and on entry.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard

Public Class CouponChooseDecreasePrice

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
            ' The session is read on every access and nothing is cached, so each use sees the
            ' coupon currently stored under "CouponRef".
            Return Frame.GetSession(Of Coupon)("CouponRef")
        End Get
    End Property

    '***************************************************************************************
    ' Property 
    '***************************************************************************************
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            ' Read on every access, like Coupon; only the Add and Modify values change the header.
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

#End Region

#Region " Control Events "

    '***************************************************************************************
    ' Sets the Wizard dimensions and Next Page 
    '***************************************************************************************
    Private Sub CouponChooseDecreasePrice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Fill the wizard frame's content area.
        Dock = DockStyle.Fill

        ' Wizard logic
        SetNextPage()

    End Sub

    '***************************************************************************************
    ' Setup on entering the page. 
    '***************************************************************************************
    Private Sub CouponChooseDecreasePrice_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        ' View Only
        SetPropertiesFromResource()

        ' Coupon properties
        optConditionalPriceReduction.Checked = Not (Coupon.MustDecreasePrice)
        ' Both buttons come from the one flag, so exactly one is checked after entry; for example,
        ' MustDecreasePrice = True checks the mandatory option and clears the conditional one.
        optMandatoryPriceReduction.Checked = (Coupon.MustDecreasePrice)

        ' Wizard logic
        SetNextPage()

    End Sub

    '***************************************************************************************
    ' Set Properties
    '***************************************************************************************
    Private Sub CouponChooseDecreasePrice_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        ' If both unchecked, model property remains unchanged.
        ' Not checked options remain unchanged.
        If (optConditionalPriceReduction.Checked) Then
            ' The flag is written back only on leaving, so other pages see the new choice only
            ' after this page is left; the conditional option is tested first.
            Coupon.MustDecreasePrice = False
        ElseIf (optMandatoryPriceReduction.Checked) Then
            ' Reached only when the conditional option is not checked.
            Coupon.MustDecreasePrice = True
        End If

    End Sub

#End Region

#Region "Private Methods"


    '***************************************************************************************
    ' Set Next Page 
    '***************************************************************************************
    Private Sub SetNextPage()

        ' The logic is the same for all check offer types
        ' after all options
        Me.NextPage = GetType(CouponEnterMinimumPurchase)

    End Sub


    '***************************************************************************************
    ' Sets the Page properties based on a resource for display only.
    ' Checkboxes will be set in the WizardPageEnter event.
    '***************************************************************************************
    Private Sub SetPropertiesFromResource()
        ' Page text
        Title = "Does this coupon have to reduce the amount of the combined items?"

        ' Set Coupon name
        Select Case WizardMode
            ' Modes other than Add and Modify leave HeaderTitle as it was.
            Case WizardUtilities.WizardMode.WizardAdd
                ' A coupon named Lunch gives the header "Adding 'Lunch'".
                HeaderTitle = System.String.Format("Adding '{0}'", Coupon.Name)

            Case WizardUtilities.WizardMode.WizardModify
                ' Same pattern as Add, for example "Managing 'Lunch'".
                HeaderTitle = System.String.Format("Managing '{0}'", Coupon.Name)

        End Select
        ' Options
        With optConditionalPriceReduction
            ' This option stands for MustDecreasePrice = False.
            .Text = "No, apply the coupon price even if it does not reduce the amount"
            .Description = "This coupon price will be used even if it does not reduce the combined price of the items."
            ' A custom image type is needed for the Image assignment below to be the one shown.
            .ImageType = VistaRadioButton.ImageTypes.Custom
            ' Both options use the same picture, so only their text tells them apart.
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Blue_Right_48x48
        End With
        With optMandatoryPriceReduction
            ' This option stands for MustDecreasePrice = True.
            .Text = "Yes, only apply the coupon if it reduces the amount"
            .Description = "This coupon will only apply to a check if it reduces the combined price of the items."
            .ImageType = VistaRadioButton.ImageTypes.Custom
            ' Same image as the conditional option.
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Blue_Right_48x48
        End With

    End Sub

#End Region

End Class
