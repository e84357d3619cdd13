' Wizard page where the user sets the optional advanced flags of a button. The mode, the button's
' properties and the button itself all come from the shared wizard frame's session by key, and
' each property re-reads that session on every access. Entering the page sets the titles and help
' text, copies the properties into the checkboxes and picks the next page. Leaving the page writes
' the checkboxes back into the same session object, so later pages work on the edited values.
Imports CyvoFen.MELVAVEL.DataObjects

<System.ComponentModel.ToolboxItem(False)> _
Public Class ButtonFunctionSelectAdvancedOptions
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property
    Private ReadOnly Property ButtonProperties() As CyvoFen.MELVAVEL.DataObjects.ButtonProperties
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ButtonProperties)("ButtonPropertiesRef")
        End Get
    End Property
    Private ReadOnly Property ButtonName() As String
        Get
            ' Uses the "ButtonRef" entry when it is present and falls back to "ScreenButtonRef"
            ' otherwise. One of the two must be set in the session.
            Dim B As Cyvofen.MELVAVEL.DataObjects.Button = _
                        Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef")
            If (B Is Nothing) Then
                Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ScreenButton)("ScreenButtonRef").Name
            End If
            Return B.Name
        End Get
    End Property

    Private Sub ButtonFunctionSelectAdvancedOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ButtonFunctionAdvancedOptions_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' Titles and help are set before the controls are filled. The next page is chosen on every
        ' entry because it depends on function settings that earlier pages may have changed.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        SetPropertiesFromResource()
        ButtonPropertiesToGui(ButtonProperties)
        SetNextPage()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub


    Private Sub ButtonFunctionAdvancedOptions_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' Writes the checkbox states back into the session object itself, so no separate save step
        ' is needed before moving to another page.
        GuiToButtonProperties(ButtonProperties)
    End Sub

    Private Sub lnkWhatDoTheseSettingsDo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWhatDoTheseSettingsDo.LinkClicked
        Frame.HelpDialog.Show()
    End Sub

    ''' <summary>
    ''' Most checkboxes show the opposite of an Exclude flag. For example, ExcludeFromGratuity =
    ''' True leaves ckIncludeInGratuity unchecked. RequiresManager is the only flag mapped directly.
    ''' </summary>
    Private Sub ButtonPropertiesToGui(ByVal Properties As Cyvofen.MELVAVEL.DataObjects.ButtonProperties)
        With Properties
            Me.ckIncludeInServiceCharger.Checked = Not .ExcludeFromServiceCharge
            Me.ckIncludeInServiceCharger2.Checked = Not .ExcludeFromServiceCharge2
            Me.ckIncludeInGratuity.Checked = Not .ExcludeFromGratuity
            Me.ckItemQualifiesForCoupons.Checked = Not .ExcludeCoupons
            Me.ckManagersOnlyButton.Checked = .RequiresManager
            Me.ckPrintOnCheck.Checked = Not .ExcludeGuestCheckPrint
        End With
    End Sub
    ''' <summary>
    ''' Mirrors ButtonPropertiesToGui exactly, so entering and leaving the page without edits leaves
    ''' all six flags unchanged.
    ''' </summary>
    Private Sub GuiToButtonProperties(ByVal Properties As Cyvofen.MELVAVEL.DataObjects.ButtonProperties)
        With Properties
            .ExcludeFromServiceCharge = Not Me.ckIncludeInServiceCharger.Checked
            .ExcludeFromServiceCharge2 = Not Me.ckIncludeInServiceCharger2.Checked
            .ExcludeFromGratuity = Not Me.ckIncludeInGratuity.Checked
            .ExcludeCoupons = Not Me.ckItemQualifiesForCoupons.Checked
            .RequiresManager = Me.ckManagersOnlyButton.Checked
            .ExcludeGuestCheckPrint = Not Me.ckPrintOnCheck.Checked


        End With
    End Sub

    Private Sub SetNextPage()
        ' The Modifier or ComboModifier test comes first. A Modifier whose ModifierFunction is
        ' ToggleRequired therefore still goes to ButtonFunctionSelectAdvancedOptions2, not to
        ' ButtonFunctionSelectAdvancedOptions4.
        If ButtonProperties.FunctionType = ButtonProperties.FunctionTypes.Modifier Or _
           ButtonProperties.FunctionType = ButtonProperties.FunctionTypes.ComboModifier Then
            Me.NextPage = GetType(ButtonFunctionSelectAdvancedOptions2)
        ElseIf ButtonProperties.ModifierFunction = ButtonProperties.ModifierFunctions.ToggleNoTabAllowed Then
            Me.NextPage = GetType(ButtonFunctionSelectAdvancedOptions3)
        ElseIf ButtonProperties.ModifierFunction = ButtonProperties.ModifierFunctions.ToggleRequired Then
            Me.NextPage = GetType(ButtonFunctionSelectAdvancedOptions4)
        Else
            Me.NextPage = GetType(ButtonSaveExit)
        End If
    End Sub

    Private Sub SetPropertiesFromResource()
        Me.Title = "Advanced button properties (optional)"
        ' Any mode other than WizardModify gets the "Adding" header.
        Select Case WizardMode
            Case WizardUtilities.WizardMode.WizardModify
                Me.HeaderTitle = String.Format("Managing '{0}'", ButtonName)
            Case Else
                Me.HeaderTitle = String.Format("Adding '{0}'", ButtonName)
        End Select

        ' Sets up the frame's shared help dialog, which the link handler above then shows with
        ' this page's text.
        Frame.HelpDialog.Title = "More Information"
        Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Text.ButtonAdvancedProperties_HelpText
    End Sub

End Class
