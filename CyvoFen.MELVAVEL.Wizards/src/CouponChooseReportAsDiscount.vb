Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects
Imports Cyvofen.MELVAVEL

''' <summary>
''' Wizard page that asks whether the coupon is reported as a discount. It picks the next page from
''' the concept's reporting setting and the coupon type.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class CouponChooseReportAsDiscount

#Region " Private Properties "

    ''' <summary>
    ''' The Coupon Object.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Private ReadOnly Property Coupon() As Coupon
        Get
            Return Frame.GetSession(Of Coupon)("CouponRef")
        End Get
    End Property

    ''' <summary>
    ''' The Button Properties
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Private ReadOnly Property ButtonProperties() As ButtonProperties
        Get
            Return Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
    End Property

    ''' <summary>
    ''' The mode in which the wizard is operating.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property


    ''' <summary>
    ''' gets the concept object off of the session
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

#End Region


#Region " Form Events "

    ''' <summary>
    ''' Load sets the next page before the first enter, so 'ConceptRef' and 'CouponRef' must already
    ''' be in the session here.
    ''' </summary>
    Private Sub CouponChooseReportAsDiscount_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dock = DockStyle.Fill
        SetNextPage()

    End Sub

    Private Sub CouponChooseReportAsDiscount_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        'set the title and next page
        SetPropertiesFromResource()
        SetNextPage()

        ' BuyGetOneBOGOX and PercentOffOneItem coupons are always reported as a discount. The
        ' regular option is unchecked and hidden, so the leave handler saves True for them.
        If Coupon.CouponType = DataObjects.Coupon.CouponTypes.BuyGetOneBOGOX Or Coupon.CouponType = DataObjects.Coupon.CouponTypes.PercentOffOneItem Then
            optReportAsDiscount.Checked = True
            optReportAsRegular.Checked = False
            optReportAsRegular.Visible = False
        Else
            ' Other coupon types show the stored flag and let the user change it.
            optReportAsDiscount.Checked = Coupon.ReportAsDiscount
            optReportAsRegular.Checked = Not (Coupon.ReportAsDiscount)
            optReportAsRegular.Visible = True
        End If

    End Sub

    Private Sub CouponChooseReportAsDiscount_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        ' If neither option is checked, the stored flag is left unchanged.
        If optReportAsDiscount.Checked = True Then
            Coupon.ReportAsDiscount = True
        ElseIf optReportAsRegular.Checked = True Then
            Coupon.ReportAsDiscount = False
        End If

    End Sub

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Sets the properties of the page based on values
    ''' from the embedded properties resource file.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPropertiesFromResource()
        Title = "Do you want to report this as a discount?"
        ' Any other wizard mode leaves HeaderTitle as it was.
        Select Case WizardMode
            Case WizardUtilities.WizardMode.WizardAdd
                HeaderTitle = String.Format("Adding '{0}'", Coupon.Name)
            Case WizardUtilities.WizardMode.WizardModify
                HeaderTitle = String.Format("Managing '{0}'", Coupon.Name)
        End Select

        With optReportAsDiscount
            .ImageType = CyvoFen.MELVAVEL.Wizards.Deployment.VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Blue_Right_48x48
        End With

        With optReportAsRegular
            .ImageType = CyvoFen.MELVAVEL.Wizards.Deployment.VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Blue_Right_48x48
        End With

    End Sub

    ''' <summary>
    ''' This runs on load and on every enter, so a change to the coupon type or the concept setting
    ''' is picked up on the next visit.
    ''' </summary>
    Private Sub SetNextPage()

        ' determine if concept uses reporting discount fields in cell
        ' if so then go to the reporting discount page with an alternate wizard path page
        ' if not then goto 'CouponSelectDiscountQualifiers'
        If Concept.UseReportingDiscountFieldsInCell Then
            ' skip the coupon amount page as it will be handeled later
            Frame.WizardSession("UseAlternateWizardPath") = True
            NextPage = GetType(CouponChooseCouponReportingDiscount)
        Else

            ' This branch leaves the 'UseAlternateWizardPath' session entry as it was. Only
            ' PercentOffExtItemOrDept goes on to the percent page here.
            Select Case (Coupon.CouponType)
                Case DataObjects.Coupon.CouponTypes.PercentOffExtItemOrDept
                    'just go the next apge
                    NextPage = GetType(CouponEnterPercent)
                Case Else
                    NextPage = GetType(CouponSelectDiscountQualifiers)
            End Select
        End If

    End Sub

#End Region


End Class
