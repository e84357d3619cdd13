' Wizard page asking whether memos from a button print on the guest check. The answer is kept in
' ButtonProperties.ExcludeGuestCheckPrint with inverted sense: Yes means False and No means True.
' On entering, it labels the options, ticks one from the flag and sets
' ButtonFunctionChooseMemoTypeOptions as the next page; on leaving, it writes the choice back. It
' is the page the memo-save page names as its next page, and it reads the same session entries:
' ButtonPropertiesRef, WizardMode, and ButtonRef or ScreenButtonRef.
Imports System.ComponentModel
Imports CyvoFen.MELVAVEL.DataObjects

<ToolboxItem(False)> _
Public Class ButtonFunctionChooseMemoPrintOptions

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
            ' Falls back to ScreenButtonRef only when ButtonRef is Nothing; in that case
            ' ScreenButtonRef must be set.
            If Me.Frame.GetSession(Of Button)("ButtonRef") Is Nothing Then
                Return Me.Frame.GetSession(Of ScreenButton)("ScreenButtonRef").Name
            Else
                Return Me.Frame.GetSession(Of Button)("ButtonRef").Name
            End If
        End Get
    End Property

#End Region

#Region " Control Events "

    Private Sub ButtonFunctionChooseMemoPrintOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill

        ' Enables the ValidateForm check defined at the end of this class.
        Me.MustValidateForm = True
    End Sub

    Private Sub ButtonFunctionChooseMemoPrintOptions_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor

        SetPropertiesFromResource()

        ' Because the flag is Boolean, exactly one option is ticked on entry. For example,
        ' ExcludeGuestCheckPrint = True leaves optNoPrint ticked and optYesPrint clear, so
        ' ValidateForm passes on a fresh entry.
        optYesPrint.Checked = Not (ButtonProperties.ExcludeGuestCheckPrint)
        optNoPrint.Checked = ButtonProperties.ExcludeGuestCheckPrint


        SetNextPage()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ButtonFunctionChooseMemoPrintOptions_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        ' Yes is tested first and clears the exclusion; if neither option is ticked, the flag is
        ' left as it was.
        If optYesPrint.Checked = True Then
            ButtonProperties.ExcludeGuestCheckPrint = False

        ElseIf optNoPrint.Checked = True Then
            ButtonProperties.ExcludeGuestCheckPrint = True

        End If
    End Sub

#End Region

#Region " Methods "

    Private Sub SetNextPage()
        ' Writes ButtonSaveExit to ButtonNextPage, as the memo-save page does, and moves NextPage
        ' on to the keypad-type page.
        Me.Frame.WizardSession("ButtonNextPage") = GetType(ButtonSaveExit)
        Me.NextPage = GetType(ButtonFunctionChooseMemoTypeOptions)
    End Sub

    Private Sub SetPropertiesFromResource()
        Me.Title = "Would you like to print the memo on the guest check?"
        ' WizardModify selects the Managing header; any other mode selects the Adding header.
        If Me.WizardMode = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, Me.ButtonName)
        Else
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, Me.ButtonName)
        End If

        With Me.optYesPrint
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Resources.ButtonRed.Button_Red_Blue_Right_48x48
            .Text = "Yes, I want memo’s from this button printed on the guest check"
            .Description = "Memo’s entered using this button will be printed on the guest check."
        End With

        With Me.optNoPrint
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Resources.ButtonRed.Button_Red_Blue_Right_48x48
            .Text = "No, I do not want memo’s from this button printed on the guest check"
            .Description = "Memo’s entered using this button will not be printed on the guest check."
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Returns True only when at least one option is ticked.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim returnvalue As Boolean = False

        If optNoPrint.Checked OrElse optYesPrint.Checked Then

            returnvalue = True

        End If

        Return returnvalue
    End Function

End Class
