' Asks whether a memo entry is validated against a validation file, storing the answer in the
' ItemUsesPriceTableFile flag of the ButtonProperties object shared through the wizard session. On
' enter the page shows that flag as two radio options, and on leave it writes the checked option
' back. The choice also picks the next page: Yes leads to ButtonFunctionEnterMemoValidationNumber
' and No leads to ButtonChooseModifierType. NextPage is set once on enter and again on each check
' change, so it always follows the current selection. Load turns on MustValidateForm so that
' ValidateForm, which requires one option to be checked, applies to the page.
<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class ButtonFunctionChooseMemoValidationOptions
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region "Properties"
    Private ReadOnly Property ButtonProperties() As Cyvofen.MELVAVEL.DataObjects.ButtonProperties
        Get
            ' Read from the session under ButtonPropertiesRef on every access; the page keeps no
            ' reference of its own, so the leave handler writes into whatever object the session
            ' holds.
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ButtonProperties)("ButtonPropertiesRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    Private ReadOnly Property ButtonName() As String
        Get
            ' A Button in session takes priority; otherwise the name comes from the ScreenButton,
            ' and that fallback expects ScreenButtonRef to be set.
            If Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef") Is Nothing Then
                Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ScreenButton)("ScreenButtonRef").Name
            Else
                Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef").Name
            End If
        End Get
    End Property
#End Region

#Region "Page Events"
    Private Sub ButtonFunctionChooseMemoValidationOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        ' Without this flag the ValidateForm override below would not be required to pass.
        MustValidateForm = True
    End Sub

    Private Sub ButtonFunctionChooseMemoValidationOptions_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor

        'Initialize Form Properties
        SetPropertiesFromResource()

        'Set Existing Settings (if any)
        optYesMemoValidation.Checked = ButtonProperties.ItemUsesPriceTableFile
        ' Both options are assigned explicitly, so exactly one reflects the stored flag even if
        ' the controls held a previous state.
        optNoMemoValidation.Checked = Not ButtonProperties.ItemUsesPriceTableFile

        'Set Next Page
        SetNextPage()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ButtonFunctionChooseMemoValidationOptions_WizardPageLeave(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        ' If neither option is checked, the stored flag is left unchanged.
        If optYesMemoValidation.Checked Then
            ButtonProperties.ItemUsesPriceTableFile = True
        ElseIf optNoMemoValidation.Checked Then
            ButtonProperties.ItemUsesPriceTableFile = False
        End If

    End Sub
#End Region

#Region "Option Events"
    ''' <summary>
    ''' Mirrors SetNextPage; unchecking Yes routes to ButtonChooseModifierType, so either handler
    ''' alone keeps NextPage consistent.
    ''' </summary>
    Private Sub optYesMemoValidation_CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optYesMemoValidation.CheckChanged
        If optYesMemoValidation.Checked Then
            NextPage = GetType(ButtonFunctionEnterMemoValidationNumber)
        Else
            NextPage = GetType(ButtonChooseModifierType)
        End If

    End Sub

    Private Sub optNoMemoValidation_CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNoMemoValidation.CheckChanged
        If optNoMemoValidation.Checked Then
            NextPage = GetType(ButtonChooseModifierType)
        Else
            NextPage = GetType(ButtonFunctionEnterMemoValidationNumber)
        End If

    End Sub
#End Region

#Region "Methods"
    Private Sub SetNextPage()
        If optYesMemoValidation.Checked Then
            NextPage = GetType(ButtonFunctionEnterMemoValidationNumber)
        Else
            NextPage = GetType(ButtonChooseModifierType)
        End If
    End Sub

    Private Sub SetPropertiesFromResource()
        'Title
        Me.Title = "Will the memo entry be validated against a validation file referenced in price 10?"

        'Header Title
        Select Case WizardMode

            ' Modify mode gets the Managing header and every other mode gets the Adding header;
            ' each formats ButtonName into the resource text.
            Case Wizards.WizardUtilities.WizardMode.WizardModify
                Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Managing, ButtonName)
            Case Else ' (WizardAdd, CopyExisting)
                Me.HeaderTitle = String.Format(CyvoFen.MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Adding, ButtonName)

        End Select

        'Option - Yes
        With optYesMemoValidation
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Blue_Right_48x48
            .Text = "Yes, validate the memo"
        End With

        'Option - No
        With optNoMemoValidation
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Blue_Right_48x48
            .Text = "No, memo does not need validation"
        End With

    End Sub
#End Region

#Region "Form Validation"
    'Validates the page
    Public Overrides Function ValidateForm() As Boolean
        Dim IsFormValid As Boolean   'Return value
        IsFormValid = False

        ' True when either option is checked; with both unchecked the wizard is told the page is
        ' not complete.
        If optNoMemoValidation.Checked OrElse optYesMemoValidation.Checked Then
            IsFormValid = True
        End If

        Return IsFormValid
    End Function
#End Region

End Class
