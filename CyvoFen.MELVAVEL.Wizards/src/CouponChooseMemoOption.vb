' Wizard page that asks whether a memo is shown on the coupon being built, then sends the wizard
' on to the save-and-exit page. The coupon, wizard mode and button settings are read from the
' wizard frame's session on each property access, so the page keeps no state of its own. Entering
' the page refreshes the titles, the next page and the radio selection. Leaving it copies the
' selection into the session coupon's ShowMemo flag.
Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects
Imports Cyvofen.MELVAVEL

<System.ComponentModel.ToolboxItem(False)> _
Public Class CouponChooseMemoOption

#Region " Private Properties "

    ''' <summary>
    ''' The Coupon Object.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Private ReadOnly Property Coupon() As Coupon
        Get
            ' Looked up from the "CouponRef" session entry on every access; this is the object the
            ' page writes to when it is left.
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

#End Region


#Region " Form Events "

    Private Sub CouponChooseMemoOption_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
        ' The next page is set at load and again on each entry, both times to the same target.
        SetNextPage()
    End Sub

    Private Sub CouponChooseMemoOption_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        'set the title and next page
        SetPropertiesFromResource()
        SetNextPage()

        'set the selections
        If Frame.WizardSession("CurrentCoupon") IsNot Nothing Then
            Dim objCoupon As Coupon = CType(Frame.WizardSession("CurrentCoupon"), Coupon)
            optDoNotAddMemoToCoupon.Checked = (Not objCoupon.ShowMemo)
            optAddMemoToCoupon.Checked = objCoupon.ShowMemo
        Else
            optDoNotAddMemoToCoupon.Checked = True
            optAddMemoToCoupon.Checked = False
        End If

    End Sub

    Private Sub CouponChooseMemoOption_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' Only the add option is read: the two options are set as opposites on entry, so an
        ' unchecked add option stores False.
        Coupon.ShowMemo = optAddMemoToCoupon.Checked
    End Sub

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Sets the properties of the page based on values
    ''' from the embedded properties resource file.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPropertiesFromResource()
        Title = "Do you want to add a Memo to this coupon / discount?"
        ' Modes other than add and modify leave HeaderTitle as it was.
        Select Case WizardMode
            Case WizardUtilities.WizardMode.WizardAdd
                HeaderTitle = String.Format("Adding '{0}'", Coupon.Name)
            Case WizardUtilities.WizardMode.WizardModify
                HeaderTitle = String.Format("Managing '{0}'", Coupon.Name)
        End Select

        With optAddMemoToCoupon
            .ImageType = CyvoFen.MELVAVEL.Wizards.Deployment.VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Blue_Right_48x48
        End With

        With optDoNotAddMemoToCoupon
            .ImageType = CyvoFen.MELVAVEL.Wizards.Deployment.VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Blue_Right_48x48
        End With

    End Sub

    Private Sub SetNextPage()
        NextPage = GetType(CouponSaveExit)
    End Sub

#End Region


End Class
