' Wizard page that lets the user start a new language tier, either from a blank language or by
' copying an existing one. Loading requires a concept in the session under ConceptRef and reloads
' its languages, enabling the copy choice only when at least one exists. The copy path switches
' the session's wizard mode to WizardCopy and remembers the earlier mode. The blank path puts that
' mode back before creating the language, so the two buttons can be tried in either order.
Option Strict On
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.DataObjects
<System.ComponentModel.ToolboxItem(False)> _
Public Class LanguagesCreateAction

  ' Wizard mode that was in the session before the copy path replaced it.
  Private _modeBeforeCopy As Object
  ''' <summary>
  ''' True while the session mode is the copy mode set by this page, and _modeBeforeCopy holds the
  ''' value to restore.
  ''' </summary>
  Private _copyModeSet As Boolean

  Private Sub LanguagesCreateAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Me.Dock = DockStyle.Fill

    ' Throws instead of going on, because both buttons read ConceptRef from the session.
    If Me.Frame.GetSession(Of Concept)("ConceptRef") IsNot Nothing Then
      Me.Frame.GetSession(Of Concept)("ConceptRef").LoadLanguages(False)

      If Me.Frame.GetSession(Of Concept)("ConceptRef").Languages.Count = 0 Then
        cmdCopyExistingLanguage.Enabled = False
      Else
        cmdCopyExistingLanguage.Enabled = True
      End If

    Else
      Throw New NullReferenceException("You must set the concept reference before loading this wizard")
    End If
  End Sub

  Private Sub LanguagesCreateAction_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
    SetPropertiesFromResources()

  End Sub

  Private Sub cmdCreateBlankLanguage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCreateBlankLanguage.Click
    If _copyModeSet Then
      Me.Frame.WizardSession("WizardMode") = _modeBeforeCopy
      _copyModeSet = False
    End If
    ' The new language is stored in the session under LanguageRef and added to the concept's list
    ' before moving to the naming page.
    Me.Frame.WizardSession("LanguageRef") = Me.Frame.GetSession(Of Concept)("ConceptRef").CreateLanguage()
    Me.Frame.GetSession(Of Concept)("ConceptRef").Languages.Add(Me.Frame.GetSession(Of Language)("LanguageRef"))
    Me.Frame.Go(GetType(Wizards.LanguagesEnterName))
  End Sub

  Private Sub cmdCopyExistingLanguage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCopyExistingLanguage.Click
    ' Only the copy path sets the wizard mode. The blank path restores the mode that was in
    ' the session before.
    If Not _copyModeSet Then
      ' Captured only on the first copy click, so clicking copy again after coming back does not
      ' save WizardCopy as the earlier mode.
      _modeBeforeCopy = Me.Frame.WizardSession("WizardMode")
      _copyModeSet = True
    End If
    Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardCopy
    Me.Frame.Go(GetType(Wizards.LanguagesSelectLanguage))
  End Sub

  Private Sub SetPropertiesFromResources()
    Me.Title = "How would you like to create your new language tier?"

    cmdCreateBlankLanguage.Image = CyvoFen.MELVAVEL.Wizards.Resources.Languages.Image.language_Green_Add_48x48
    cmdCopyExistingLanguage.Image = CyvoFen.MELVAVEL.Wizards.Resources.Languages.Image.language_Search_48x48

  End Sub

End Class
