' Wizard page that lets the user set the session coupon's ExcludeFromCheck flag with a pair of
' radio options, then always continues to CouponChooseMinimumCheckAmount. Entering the page copies
' the flag into the options, and leaving it copies the checked option back. The coupon is
' therefore changed only on leave, never while the user is toggling the options.
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data
Imports TorreTo.Shell.Common

<System.ComponentModel.ToolboxItem(False)> _
Public Partial Class CouponChooseExcludeFromCheck
    Inherits SegoeUIWizardPage

    Private ReadOnly Property Coupon() As DataObjects.Coupon
        Get
            Return Frame.GetSession(Of DataObjects.Coupon)("CouponRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

#Region "Form Methods"
    Private Sub CouponChooseExcludeFromCheck_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dock = DockStyle.Fill

        ' Setting the next page at load as well as on entry means it is already in place before
        ' the page is first entered.
        SetNextPage()
    End Sub

    Private Sub CouponChooseExcludeFromCheck_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResource()
        SetNextPage()

        ' The two options are set as opposites from the coupon's current flag, so exactly one
        ' starts checked.
        optExcludeFromCheck.Checked = Coupon.ExcludeFromCheck
        optDoNotExcludeFromCheck.Checked = Not Coupon.ExcludeFromCheck

        SetNextPage()
    End Sub

    Private Sub CouponChooseExcludeFromCheck_WizardPageLeave(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageLeave
        ' If neither option is checked, the coupon's flag is left as it was.
        If (optExcludeFromCheck.Checked = True) Then
            Coupon.ExcludeFromCheck = True

        ElseIf (optDoNotExcludeFromCheck.Checked = True) Then
            Coupon.ExcludeFromCheck = False

        End If
    End Sub

#End Region

    Private Sub SetPropertiesFromResource()
        Title = "Apply coupon to the first separate check?"

        Select Case WizardMode
            Case WizardUtilities.WizardMode.WizardAdd
                HeaderTitle = String.Format("Adding '{0}'", Coupon.Name)

            Case WizardUtilities.WizardMode.WizardModify
                HeaderTitle = String.Format("Managing '{0}'", Coupon.Name)

        End Select

        ' Choosing this option makes the leave handler set ExcludeFromCheck to True; the other
        ' option sets it to False.
        With optExcludeFromCheck
            .Text = "Yes, this coupon will be applied to first separate check"
            .Description = "Coupon will be applied to first separate check."
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Resources.Coupon.Images.Coupon_Blue_Right_48x48

        End With
        With optDoNotExcludeFromCheck
            .Text = "No, this coupon will not be applied to the first separate check"
            .Description = "Coupon will not be applied to first separate check."
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Resources.Coupon.Images.Coupon_Blue_Right_48x48

        End With

    End Sub
    ''' <summary>
    ''' The next page depends on neither the selection nor the coupon type.
    ''' </summary>
    Private Sub SetNextPage()
        NextPage = GetType(CouponChooseMinimumCheckAmount)

    End Sub

    
End Class
