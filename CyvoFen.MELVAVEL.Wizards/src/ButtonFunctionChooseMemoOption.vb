' Wizard page that asks whether memos entered through a button are saved for re-use. It stores the
' answer in the shared ButtonProperties as the ModifierFunctions value MemoInCheck (save) or Memo
' (don't save). On entering, it labels its two options, ticks the one that matches the current
' ModifierFunction and sets ButtonFunctionChooseMemoPrintOptions as the next page. On leaving, it
' writes the ticked option back. All its state is read from the frame's session entries, so
' ButtonPropertiesRef, WizardMode and ButtonRef or ScreenButtonRef must be in the session before
' this page is shown.
Imports System.ComponentModel
Imports CyvoFen.MELVAVEL.DataObjects

<ToolboxItem(False)> _
Public Class ButtonFunctionChooseMemoOption

#Region " Properties "

    Private ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property ButtonProperties() As ButtonProperties
        Get
            ' Looked up from the session on every access, since the page keeps no copy of its own.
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
            ' Prefers the Name of ButtonRef; only when that entry is Nothing does it fall back to
            ' ScreenButtonRef, which must then be present or reading Name fails.
            If Me.Frame.GetSession(Of Button)("ButtonRef") Is Nothing Then
                Return Me.Frame.GetSession(Of ScreenButton)("ScreenButtonRef").Name
            Else
                Return Me.Frame.GetSession(Of Button)("ButtonRef").Name
            End If
        End Get
    End Property

#End Region

#Region " Control Events "

    Private Sub ButtonFunctionChooseMemoOption_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill

        ' Turns on MustValidateForm, the flag paired with the ValidateForm override at the end of
        ' this class.
        Me.MustValidateForm = True
    End Sub

    Private Sub ButtonFunctionChooseMemoOption_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Cursor.Current = Cursors.WaitCursor

        SetPropertiesFromResource()

        ' If ModifierFunction holds any value other than MemoInCheck or Memo, neither option is
        ' ticked, and ValidateForm returns False until the user picks one.
        optMemoInCheck.Checked = (ButtonProperties.ModifierFunction = ButtonProperties.ModifierFunctions.MemoInCheck)
        optMemo.Checked = (ButtonProperties.ModifierFunction = ButtonProperties.ModifierFunctions.Memo)

        SetNextPage()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ButtonFunctionChooseMemoOption_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave

        ' When neither option is ticked, ModifierFunction keeps its earlier value; MemoInCheck is
        ' tested first, so it wins if both are ticked.
        If optMemoInCheck.Checked = True Then
            ButtonProperties.ModifierFunction = ButtonProperties.ModifierFunctions.MemoInCheck

        ElseIf optMemo.Checked = True Then
            ButtonProperties.ModifierFunction = ButtonProperties.ModifierFunctions.Memo

        End If
    End Sub

#End Region

#Region " Methods "

    Private Sub SetNextPage()
        ' The session entry ButtonNextPage is set to ButtonSaveExit, while NextPage moves on to
        ' the print-options page.
        Me.Frame.WizardSession("ButtonNextPage") = GetType(ButtonSaveExit)
        Me.NextPage = GetType(ButtonFunctionChooseMemoPrintOptions)
    End Sub

    Private Sub SetPropertiesFromResource()
        Me.Title = "Would you like to save memos from this button to re-use during the sales day?"
        ' Only WizardModify gets the Managing header; every other mode uses the Adding header, and
        ' both are formatted with ButtonName.
        If Me.WizardMode = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, Me.ButtonName)
        Else
            Me.HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, Me.ButtonName)
        End If

        With Me.optMemoInCheck
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Resources.ButtonRed.Button_Red_Blue_Right_48x48
            .Text = "Yes, I want to save the daily memo’s created using this button"
            .Description = "This will save memo’s from this button so that users can recall them for other orders."
        End With

        With Me.optMemo
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Resources.ButtonRed.Button_Red_Blue_Right_48x48
            .Text = "No, I do not want to save the daily memo’s created using this button"
            .Description = "This will not save a record of the memo’s typed during the sales day."
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Passes only when at least one of the two options is ticked.
    ''' </summary>
    Public Overrides Function ValidateForm() As Boolean
        Dim returnvalue As Boolean = False

        If optMemo.Checked OrElse optMemoInCheck.Checked Then

            returnvalue = True

        End If

        Return returnvalue
    End Function

End Class
