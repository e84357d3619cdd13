' Wizard page where the user chooses between adding a new button or managing the existing buttons
' of the concept held in the wizard session. On load it loads that concept's buttons and enables
' Manage only when there is something to manage. On page entry it sets the title, colour-coded
' icons and help text. Each choice stores a WizardMode in the shared WizardSession before
' navigating to the next page.
Imports Cyvofen.MELVAVEL.DataObjects

<System.ComponentModel.ToolboxItem(False)> _
Public Class ButtonSelectAction

#Region "Local variables"

#End Region

#Region "Events"

  Private Sub ButtonSelectAction_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    Me.Dock = DockStyle.Fill

    ' Runs only when the session holds a concept; otherwise the Manage button keeps its designer
    ' state.
    If Frame.GetSession(Of Concept)("ConceptRef") Is Nothing = False Then
      Frame.GetSession(Of Concept)("ConceptRef").LoadButtons(False)
      ' When type selection is skipped, only buttons of the preselected ButtonType count. For
      ' example, three buttons of other types and none of this type leave Manage disabled.
      If Frame.WizardSession("SkipTypeSelect") = False Then
        cmdManageButton.Enabled = Frame.GetSession(Of Concept)("ConceptRef").Buttons.Count > 0
      Else
        cmdManageButton.Enabled = Frame.GetSession(Of Concept)("ConceptRef").Buttons.GetButtonsByType(Frame.GetSession(Of Button.ButtonTypes)("ButtonType")).Count > 0
      End If
    End If

  End Sub

  Private Sub ButtonSelectAction_WizardPageEnter(sender As Object, e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter

    ' Shows the wait cursor while images and help text are assigned, then restores it.
    Cursor.Current = Cursors.WaitCursor
    SetPropertiesFromResources()
    Cursor.Current = Cursors.Default

  End Sub

  Private Sub cmdAddButton_Click(sender As Object, e As EventArgs) Handles cmdAddButton.Click

    Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardAdd
    Frame.Go(GetType(ButtonSelectCreateAction))

  End Sub

  Private Sub cmdManageButton_Click(sender As Object, e As EventArgs) Handles cmdManageButton.Click

    Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardModify
    ' Without skipping, any earlier ButtonType is removed and the flag set False. With skipping,
    ' the type is kept and the flag set True.
    If Frame.WizardSession("SkipTypeSelect") = False Then
      Frame.WizardSession.Remove("ButtonType")
      Frame.WizardSession("ClearButtonType") = False
    Else
      Frame.WizardSession("ClearButtonType") = True
    End If
    Frame.Go(GetType(ButtonSelectButton))

  End Sub

  Private Sub linkWhatAreButtons_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkWhatAreButtons.LinkClicked

    Frame.HelpDialog.Show()

  End Sub

#End Region

#Region "Methods"
  Private Sub SetPropertiesFromResources()

    Title = "What do you want to do?"

    If Frame.WizardSession.Contains("ButtonType") Then

      ' CyvoFen and SavePages share the red icons and SaveClose uses green. Any other type, or no
      ' type at all, falls back to blue.
      Select Case Frame.GetSession(Of Button.ButtonTypes)("ButtonType")
        Case Button.ButtonTypes.CyvoFen, Button.ButtonTypes.SavePages
          cmdAddButton.Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Green_Add_48x48
          cmdManageButton.Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Settings_48x48
        Case Button.ButtonTypes.SaveClose
          cmdAddButton.Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonGreen.Button_Green_Green_Add_48x48
          cmdManageButton.Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonGreen.Button_Green_Settings_48x48
        Case Else
          cmdAddButton.Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonBlue.Button_Blue_Green_Add_48x48
          cmdManageButton.Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonBlue.Button_Blue_Settings_48x48
      End Select
    Else
      cmdAddButton.Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonBlue.Button_Blue_Green_Add_48x48
      cmdManageButton.Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonBlue.Button_Blue_Settings_48x48
    End If

    ' The help dialog belongs to Frame, so it is refilled here to make the link show this page's
    ' help.
    Frame.HelpDialog.Title = linkWhatAreButtons.Text
    Frame.HelpDialog.HelpText = CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Text.ButtonSelectAction_HelpText

  End Sub
#End Region
End Class
