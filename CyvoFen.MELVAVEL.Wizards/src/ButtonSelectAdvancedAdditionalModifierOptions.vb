' Shows five advanced button flags as checkboxes inside a wizard step, loading them from the
' session's "ButtonPropertiesRef" object when the page is entered and writing them back to that
' object when it is left. On entry it also sets the header text from the session's wizard mode and
' whichever of "ButtonRef" or "ScreenButtonRef" is present. It then routes Next to ButtonSaveExit.
' Because both handlers use the same session object, edits carry over to later pages and reappear
' if this page is revisited.
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell
Imports System.Windows.Forms
Imports System.ComponentModel

<ToolboxItem(False)>
Partial Public Class ButtonSelectAdvancedAdditionalModifierOptions
    Inherits TorreTo.Shell.Wizard.WizardPage

    ' ====================================================================================
    '   
    '               Page_Load, Page_Enter and Page_Leave
    '   
    ' ====================================================================================

    ''' <summary>
    ''' Set the Next Page
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetNextPage()

        ' Next always leads to the save-and-exit page, whatever the mode or the kind of button
        ' being edited.
        NextPage = GetType(ButtonSaveExit)

    End Sub

    Private Sub ButtonSelectAdvancedAdditionalModifierOptions_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        Me.Dock = DockStyle.Fill

    End Sub

    Private Sub ButtonSelectAdvancedAdditionalModifierOptions_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter

        Cursor.Current = Cursors.WaitCursor

        Me.Title = "Advanced button properties (optional)"

        ' Mode only changes the header verb: WizardModify gives "Managing", and any other mode
        ' gives "Adding".
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            ' A Button in session takes precedence; otherwise the header names the ScreenButton,
            ' using its string form.
            If Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef") IsNot Nothing Then
                Me.HeaderTitle = String.Format("Managing '{0}'", Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef"))
            Else
                Me.HeaderTitle = String.Format("Managing '{0}'", Frame.GetSession(Of ScreenButton)("ScreenButtonRef"))
            End If
        Else
            If Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef") IsNot Nothing Then
                Me.HeaderTitle = String.Format("Adding '{0}'", Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef"))
            Else
                Me.HeaderTitle = String.Format("Adding '{0}'", Frame.GetSession(Of ScreenButton)("ScreenButtonRef"))
            End If
        End If

        ' Reads from the same session key that the leave handler writes to, so the checkboxes show
        ' earlier edits.
        ObjectToGUI(Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ButtonProperties)("ButtonPropertiesRef"))

        SetNextPage()

        Cursor.Current = Cursors.Default


    End Sub

    Private Sub ButtonSelectAdvancedAdditionalModifierOptions_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        GUIToObject(Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef"))
    End Sub


    ' ====================================================================================
    '   GUIToObject and back
    ' ====================================================================================

    Private Sub ObjectToGUI(ByVal Properties As ButtonProperties)

        With Properties

            ' Print and coupon checkboxes are worded positively while their properties are
            ' exclusions, so they are inverted; for example, ExcludeCoupons = True leaves
            ' ckCouponQualify unchecked.
            ckPrintOnCheck.Checked = Not .ExcludeGuestCheckPrint
            ckUsePriceTab.Checked = .ItemUsesPriceTableFile
            ckRequiresSeatNumber.Checked = .RequiresSeatNumber
            ckCouponQualify.Checked = Not .ExcludeCoupons
            ckOptionSet.Checked = .AllowModifiersOptionSet

        End With

    End Sub

    Private Sub GUIToObject(ByVal Properties As ButtonProperties)

        With Properties

            ' These inversions must mirror ObjectToGUI exactly, or each round trip would flip
            ' those two flags.
            .ExcludeGuestCheckPrint = Not ckPrintOnCheck.Checked
            .ItemUsesPriceTableFile = ckUsePriceTab.Checked
            .RequiresSeatNumber = ckRequiresSeatNumber.Checked
            .ExcludeCoupons = Not ckCouponQualify.Checked
            .AllowModifiersOptionSet = ckOptionSet.Checked

        End With


    End Sub

End Class
