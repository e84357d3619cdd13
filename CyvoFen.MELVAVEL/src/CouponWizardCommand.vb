' Opens the coupon wizard, titled "Comps", as a modal dialog at one of three start pages, chosen
' by the private launchers. LaunchWizard sets redirect mode only when starting at coupon
' selection. It attaches the current concept, or routes through concept selection when none is
' current. After OK it reassigns the current concept. The wizard is disposed when the Using block
' ends.
Imports System.Drawing

Imports CyvoFen.MELVAVEL.Wizards
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities
Imports TorreTo.CompositeUI
Imports TorreTo.CompositeUI.Commands
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard

Public Class CouponWizardCommand
    Inherits ReflectionCommand

#Region "Constants"

    Public Const CouponWizard As String = "Wizard.Coupon"
    Public Const CouponModifyWizard As String = "Wizard.Coupon.Modify"
    Public Const CouponAddWizard As String = "Wizard.Coupon.Add"

    Public Const LaunchCouponWizardModule As String = "LaunchCouponWizard"

    Public Const CouponWizardModifyCommand As String = "LaunchCouponWizardModify"
    Public Const CouponWizardAddCommand As String = "LaunchCouponWizardAdd"

#End Region

#Region " Constructor(s) "


    Public Sub New(ByVal CommandName As String, ByVal WorkItem As WorkItem)
        MyBase.New(CommandName, WorkItem)
    End Sub

#End Region

#Region " Wizard Launching "


    ''' <summary>
    ''' Each launcher only picks the first page. Title, image and concept handling all come from
    ''' LaunchWizard.
    ''' </summary>
    Private Sub LaunchCouponWizard()
        LaunchWizard(GetType(CouponSelectAction))
    End Sub

    Private Sub LaunchCouponWizardModify()
        LaunchWizard(GetType(CouponSelectCoupon))
    End Sub

    Private Sub LaunchCouponWizardAdd()
        LaunchWizard(GetType(CouponSelectCreateAction))
    End Sub

    Friend Sub LaunchWizard(ByVal StartPage As Type)

        Using aero As New AeroWizard
            With aero
                .Title = "Comps"
                .HeaderImage = Wizards.Resources.Coupon.Images.Coupon_48x48

                ' Weed Select coupon function from the list of wizard pages if the origin is the Start Page
                If StartPage Is GetType(CouponSelectCoupon) Then .Frame.WizardSession.Item("WizardMode") = WizardMode.Redirect

                ' The current concept is stored as ConceptRef before Go, so it is in the session
                ' when the first page is reached. Without one, StartPage is kept under NextPage
                ' and the dialog opens on ConceptSelectConcept.
                If WorkItem.Services.Get(Of ConceptService)().CurrentConcept IsNot Nothing Then
                    .Frame.SetSession("ConceptRef", WorkItem.Services.Get(Of ConceptService)().CurrentConcept)
                    .Frame.Go(StartPage)
                Else
                    .Frame.SetSession("NextPage", StartPage)
                    .Frame.Go(GetType(ConceptSelectConcept))
                End If

                ' Nothing happens on Cancel. OK reassigns the current concept to itself.
                If .ShowDialog(TorreTo.Shell.Common.Functions.ParentForm) = DialogResult.OK Then
                    WorkItem.Services.Get(Of ConceptService)().CurrentConcept = WorkItem.Services.Get(Of ConceptService)().CurrentConcept ' refresh view
                End If

            End With
        End Using

    End Sub

#End Region

End Class
