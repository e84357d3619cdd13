' Wizard page that chooses the memo keypad, Alphanumeric or Numeric Only, which maps onto
' ButtonProperties.RequiresSeatNumber (Numeric Only is True). On entering, it labels both options,
' ticks one from the flag and sets NextPage to ButtonFunctionChooseMemoValidationOptions; on
' leaving, it writes the choice back. Unlike the two preceding memo pages, it does not write the
' ButtonNextPage session entry, so whatever value the session already holds there stays in place.
Imports System.ComponentModel
Imports CyvoFen.MELVAVEL.DataObjects

<ToolboxItem(False)> _
Public Class ButtonFunctionChooseMemoTypeOptions

#Region " Properties "

    Private ReadOnly Property ButtonProperties() As ButtonProperties
        Get
            Return Me.Frame.GetSession(Of ButtonProperties)("ButtonPropertiesRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    Private ReadOnly Property ButtonName() As String
        Get
            ' Uses ButtonRef's Name when that entry exists, otherwise ScreenButtonRef's, which
            ' must then be set.
            If Me.Frame.GetSession(Of Button)("ButtonRef") Is Nothing Then
                Return Me.Frame.GetSession(Of ScreenButton)("ScreenButtonRef").Name
            Else
                Return Me.Frame.GetSession(Of Button)("ButtonRef").Name
            End If
        End Get
    End Property

#End Region

#Region " Control Events "

    Private Sub ButtonFunctionChooseMemoTypeOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill

        ' Enables the ValidateForm check at the end of this class.
        Me.MustValidateForm = True
    End Sub

    Private Sub ButtonFunctionChooseMemoTypeOptions_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor

        SetPropertiesFromResource()

        ' With RequiresSeatNumber = False, optAlphanumericMemoType is ticked and
        ' optNumericMemoType is cleared; because the flag is Boolean, one option is always ticked
        ' on entry.
        optAlphanumericMemoType.Checked = Not (ButtonProperties.RequiresSeatNumber)
        optNumericMemoType.Checked = ButtonProperties.RequiresSeatNumber


        SetNextPage()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ButtonFunctionChooseMemoTypeOptions_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        ' Alphanumeric is tested first; if neither option is ticked, RequiresSeatNumber is left
        ' unchanged.
        If optAlphanumericMemoType.Checked = True Then
            ButtonProperties.RequiresSeatNumber = False
        ElseIf optNumericMemoType.Checked = True Then
            ButtonProperties.RequiresSeatNumber = True
        End If
    End Sub

#End Region

#Region " Methods "

    Private Sub SetNextPage()
        Me.NextPage = GetType(ButtonFunctionChooseMemoValidationOptions)
    End Sub

    Private Sub SetPropertiesFromResource()
        Me.Title = "What kind of keypad do you want for this memo?"
        ' The Managing header is used only in WizardModify mode; every other mode uses the Adding
        ' header.
        If Me.WizardMode = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, Me.ButtonName)
        Else
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, Me.ButtonName)
        End If

        ' These two options get no Description, unlike the options on the earlier memo pages.
        With Me.optAlphanumericMemoType
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Resources.ButtonRed.Button_Red_Blue_Right_48x48
            .Text = "Alphanumeric"
        End With

        With Me.optNumericMemoType
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Resources.ButtonRed.Button_Red_Blue_Right_48x48
            .Text = "Numeric Only"
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Returns True only when at least one keypad option is ticked.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim returnvalue As Boolean = False

        If optNumericMemoType.Checked OrElse optAlphanumericMemoType.Checked Then

            returnvalue = True

        End If

        Return returnvalue
    End Function

End Class
