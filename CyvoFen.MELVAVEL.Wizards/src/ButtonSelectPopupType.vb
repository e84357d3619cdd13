''' <summary>
''' A wizard page that lets the user choose how modifiers pop up for a button, stored as two hide
''' flags on the ButtonProperties object held in the wizard session. On entry it reads the flags and
''' checks the matching option, sets the header from the wizard mode and the button name, and picks
''' the next page. On leave it writes the checked option back as flag values. The next page depends
''' on whether a Button is in the session, its ButtonType, the "CurrentCoupon" session entry, and
''' the wizard mode. Every property reads the session on each access, so it always sees the latest
''' values.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> Public Class ButtonSelectPopupType
    Inherits TorreTo.Shell.Wizard.WizardPage

#Region "Non-visual Properties"

    Private ReadOnly Property ButtonProperties() As Cyvofen.MELVAVEL.DataObjects.ButtonProperties
        Get
            Return CType(Frame.WizardSession("ButtonPropertiesRef"), Cyvofen.MELVAVEL.DataObjects.ButtonProperties)
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return CType(Frame.WizardSession("WizardMode"), WizardUtilities.WizardMode)
        End Get
    End Property

    ''' <summary>
    ''' Uses the Button's name when "ButtonRef" holds one, and otherwise falls back to the
    ''' ScreenButton stored under "ScreenButtonRef".
    ''' </summary>
    Private ReadOnly Property ButtonName() As String
        Get
            If Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef") Is Nothing Then
                Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ScreenButton)("ScreenButtonRef").Name
            Else
                Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef").Name
            End If
        End Get
    End Property

    ''' <summary>
    ''' This is Nothing when the session holds only a screen button, which SetNextPage turns into
    ''' ButtonTypes.None.
    ''' </summary>
    Private ReadOnly Property Button() As Cyvofen.MELVAVEL.DataObjects.Button
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef")
        End Get
    End Property

#End Region

#Region "Methods"

    Private Sub ButtonSelectPopupType_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Me.Title = "Select how a modifier should pop up"

        ' In modify mode the header uses the managing text. Every other mode, including
        ' multi-record change, uses the adding text. Both are formatted with ButtonName.
        Select Case WizardMode
            Case WizardUtilities.WizardMode.WizardModify
                Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, ButtonName)
            Case Else
                Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, ButtonName)
        End Select

        ' Set the property
        ' No -> Prompt the user for which modifiers to link (NEW)
        ' Yes -> Assume selects ALL modifiers
        If ButtonProperties.HideAutoModifierPopUp AndAlso ButtonProperties.HideMaySelectPopUp Then
            ' The four flag combinations map to the options. Both flags True checks All.
            ' HideAutoModifierPopUp False with HideMaySelectPopUp True checks Mays, and the
            ' reverse checks None. Both False falls to the last branch and also checks All.
            optModifyAll.Checked = True
        ElseIf ButtonProperties.HideAutoModifierPopUp = False AndAlso ButtonProperties.HideMaySelectPopUp Then
            optModifyMays.Checked = True
        ElseIf ButtonProperties.HideAutoModifierPopUp AndAlso ButtonProperties.HideMaySelectPopUp = False Then
            optModifyNone.Checked = True
        Else
            optModifyAll.Checked = True
        End If

        ' The next page is fixed on entry from the session state and is not recomputed when the
        ' option changes.
        SetNextPage()

        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes the choice back into the shared ButtonProperties. For example, choosing None gives
    ''' HideAutoModifierPopUp True and HideMaySelectPopUp False. If no option is checked, both flags
    ''' keep their current values.
    ''' </summary>
    Private Sub ButtonSelectPopupType_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        If optModifyAll.Checked Then
            ButtonProperties.HideAutoModifierPopUp = False
            ButtonProperties.HideMaySelectPopUp = False

        ElseIf optModifyNone.Checked Then
            ButtonProperties.HideAutoModifierPopUp = True
            ButtonProperties.HideMaySelectPopUp = False

        ElseIf optModifyMays.Checked Then
            ButtonProperties.HideAutoModifierPopUp = False
            ButtonProperties.HideMaySelectPopUp = True
        End If
    End Sub

    Private Sub EnableOptModifyAll()
        optModifyMays.Enabled = False
        If Not Button Is Nothing Then
            For Each modifier As Cyvofen.MELVAVEL.DataObjects.Modifier In Button.Modifiers
                If modifier.Type = Cyvofen.MELVAVEL.DataObjects.Modifier.ModifierTypes.Modifier Then
                    optModifyMays.Enabled = True
                    Exit For
                End If
            Next
            If Not optModifyMays.Enabled AndAlso optModifyMays.Checked Then
                optModifyAll.Checked = True
            End If
        End If
    End Sub

    Private Sub SetNextPage()
        ' With no Button in the session (a screen button only), the Case Else route is taken.
        Select Case If(Button Is Nothing, Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.None, Button.ButtonType)
            ' For a coupon button with a "CurrentCoupon" entry, the three multi-item coupon types
            ' always go to CouponChooseMemoOption. Any other type goes there only when
            ' IsOpenDollar is True, and otherwise to CouponSaveExit. Without a coupon entry the
            ' page goes straight to CouponSaveExit.
            Case Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.Coupon
                ' HANDLE COUPONS HERE.
                If Not (Frame.WizardSession("CurrentCoupon") Is Nothing) Then
                    Dim thisCoupon As Cyvofen.MELVAVEL.DataObjects.Coupon = CType(Frame.WizardSession("CurrentCoupon"), Cyvofen.MELVAVEL.DataObjects.Coupon)
                    Dim couponType As Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes = thisCoupon.CouponType

                    Select Case couponType
                        Case Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.MayBuyMay, _
                             Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.MustSellEitherOf, _
                             Cyvofen.MELVAVEL.DataObjects.Coupon.CouponTypes.MustSellOneOfEach
                            NextPage = GetType(CouponChooseMemoOption)
                        Case Else
                            If (thisCoupon.IsOpenDollar) Then
                                NextPage = GetType(CouponChooseMemoOption)
                            Else
                                NextPage = GetType(CouponSaveExit)
                            End If
                    End Select
                Else
                    NextPage = GetType(CouponSaveExit)
                    Exit Select
                End If

            Case Else

                ' A multi-record change skips project selection and goes straight to saving. Every
                ' other mode continues to ButtonSelectProject.
                If Me.WizardMode = WizardUtilities.WizardMode.WizardMultiRecordChange Then
                    NextPage = GetType(ButtonSaveExit)
                Else
                    NextPage = GetType(ButtonSelectProject)
                End If

                Exit Select
        End Select

    End Sub

#End Region

End Class
