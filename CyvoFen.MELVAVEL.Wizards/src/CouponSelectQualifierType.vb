Imports TorreTo.Shell.Wizard
Imports Cyvofen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities

''' <summary>
''' Lets the user pick which kind of coupon qualifiers to manage, then routes the wizard onward. The
''' coupon and wizard mode come from the frame's session, and on load modify and copy mode forward
''' straight past this page, so only other modes stay to show it. The two manage buttons set
''' ViewAllFeatures and open the minor category or modifier page. The finish button goes to project
''' selection, or to save when ManageQualifiersOnly is set. Header text and button images are
''' rebuilt on every entry.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class CouponSelectQualifierType

    Private ReadOnly Property CouponName As String
        Get
            ' The coupon is read from the CouponRef session entry on each use, so the header shows
            ' the coupon's name as it is when the page is entered.
            Return Me.Frame.GetSession(Of Coupon)("CouponRef").Name
        End Get
    End Property

    Private ReadOnly Property WizardMode As WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardMode)("WizardMode")
        End Get
    End Property

    Private Sub CouponSelectQualifierType_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill

        ' In modify or copy mode this page skips itself on load. It goes to the project page, or
        ' straight to save when ManageQualifiersOnly is set. Add mode stays here.
        If Me.Frame.GetSession(Of WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify OrElse
            Me.Frame.GetSession(Of WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardCopy Then
            If (Me.Frame.WizardSession("ManageQualifiersOnly") = False) Then
                Me.Frame.Go(GetType(CouponSelectProject))
            Else
                Me.Frame.Go(GetType(CouponSaveExit))
            End If
        End If
    End Sub

    Private Sub CouponSelectQualifierType_WizardPageEnter(sender As Object, e As PageEventArgs) Handles Me.WizardPageEnter
        ' This runs on every entry, not once on load, so the header is rebuilt each time the page
        ' is shown again.
        SetPropertiesFromResources()
    End Sub

    Private Sub cmdManageMinorCategories_Click(sender As Object, e As System.EventArgs) Handles cmdManageMinorCategories.Click
        ' ViewAllFeatures is set before either qualifier page opens.
        Me.Frame.WizardSession("ViewAllFeatures") = True
        Me.Frame.Go(GetType(CouponSelectMinorCategories))
    End Sub

    Private Sub cmdManageButtons_Click(sender As Object, e As System.EventArgs) Handles cmdManageButtons.Click
        Me.Frame.WizardSession("ViewAllFeatures") = True
        ' This sets the same flag as the minor category button, so both qualifier pages open with
        ' ViewAllFeatures set to True.
        Me.Frame.Go(GetType(CouponSelectModifier))
    End Sub


    Private Sub cmdFinishManage_Click(sender As Object, e As System.EventArgs) Handles cmdFinishManage.Click
        ' Same branching as on load: ManageQualifiersOnly skips project selection.
        If (Me.Frame.WizardSession("ManageQualifiersOnly") = False) Then
            Me.Frame.Go(GetType(CouponSelectProject))
        Else
            Me.Frame.Go(GetType(CouponSaveExit))
        End If
    End Sub

#Region "Utility Methods"
    Private Sub SetPropertiesFromResources()
        Me.Title = "Which type of qualifiers do you want to manage?"
        ' Copy mode falls into the else branch and shows "Adding".
        If Me.Frame.GetSession(Of WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format("Managing '{0}'", CouponName)
        Else 'if adding
            Me.HeaderTitle = String.Format("Adding '{0}'", CouponName)
        End If

        ' Both manage buttons use the blue image, and only the finish button uses the green one.
        Me.cmdManageMinorCategories.Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Blue_Right_48x48
        Me.cmdManageButtons.Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Blue_Right_48x48
        Me.cmdFinishManage.Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Green_Right_48x48
    End Sub
#End Region
End Class
