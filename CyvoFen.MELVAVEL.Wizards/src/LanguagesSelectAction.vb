' Opening page of the language wizard, offering to add a language or manage an existing one. On
' load it needs a Concept under "ConceptRef", reloads that concept's languages, and enables
' managing only when at least one language exists. Adding goes straight to LanguagesCreateAction.
' Managing first sets "WizardMode" to WizardModify, which LanguagesSelectLanguage reads to choose
' its title and click behaviour.
Imports TorreTo.Shell.Wizard
Imports System.Windows.Forms
Imports TorreTo.Data
Imports Cyvofen.MELVAVEL.DataObjects
Imports System.Drawing
Imports System.ComponentModel

<ToolboxItem(False)> _
Public Class LanguagesSelectAction
    Inherits SegoeUIWizardPage

    Private Sub LanguagesSelectAction_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill

        ' With no concept set, the load throws instead of showing the choices.
        If Frame.GetSession(Of Concept)("ConceptRef") IsNot Nothing Then
            Frame.GetSession(Of Concept)("ConceptRef").LoadLanguages(False)
            cmdManageLanguage.Enabled = Frame.GetSession(Of Concept)("ConceptRef").Languages.Count > 0
        Else
            Throw New NullReferenceException("You must set the concept reference before loading this wizard")
        End If
    End Sub

    Private Sub LanguagesSelectAction_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
    End Sub

    Private Sub cmdAddLanguage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddLanguage.Click
        Frame.Go(GetType(LanguagesCreateAction))
    End Sub

    Private Sub cmdManageLanguage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManageLanguage.Click
        Frame.WizardSession.Item("WizardMode") = WizardUtilities.WizardMode.WizardModify
        Frame.Go(GetType(LanguagesSelectLanguage))
    End Sub

    Private Sub SetPropertiesFromResources()
        Title = "What do you want to do?"
        cmdAddLanguage.Image = Resources.Languages.Image.language_Green_Add_48x48
        cmdManageLanguage.Image = Resources.Languages.Image.language_Settings_48x48
    End Sub

End Class
