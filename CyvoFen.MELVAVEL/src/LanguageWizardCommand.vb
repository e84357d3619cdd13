' Opens the language wizard as a modal dialog at the action, select-language or create page,
' chosen by private launchers. LaunchWizard sets redirect mode only for the select-language start.
' It stores the current concept, or routes through concept selection with the start page saved as
' NextPage. After OK it reassigns the current concept.
Imports System.Drawing
Imports CyvoFen.MELVAVEL.Wizards
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities
Imports TorreTo.CompositeUI
Imports TorreTo.CompositeUI.Commands
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard


Public Class LanguageWizardCommand
    Inherits ReflectionCommand


#Region " Constants "

    Public Const LanguageWizard As String = "Wizard.Languages"
    Public Const LanguageModifyWizard As String = "Wizard.Languages.Modify"
    Public Const LanguageCreateWizard As String = "Wizard.Languages.Create"

    Public Const LaunchLanguageWizardModule As String = "LaunchLanguagesWizard"

    Public Const LanguageWizardModifyCommand As String = "LaunchLanguagesWizardModify"
    Public Const LanguageWizardCreateCommand As String = "LaunchLanguagesWizardCreate"

#End Region

#Region " Constructor(s) "


    Public Sub New(ByVal CommandName As String, ByVal WorkItem As WorkItem)
        MyBase.New(CommandName, WorkItem)
    End Sub


#End Region

#Region " Wizard Launching "

    ''' <summary>
    ''' Each launcher differs only in the page type passed. The create launcher starts at
    ''' LanguagesCreateAction, which is not named like the SelectCreateAction pages of other
    ''' wizards.
    ''' </summary>
    Private Sub LaunchLanguagesWizard()
        LaunchWizard(GetType(LanguagesSelectAction))
    End Sub

    Private Sub LaunchLanguagesWizardModify()
        LaunchWizard(GetType(LanguagesSelectLanguage))
    End Sub

    Private Sub LaunchLanguagesWizardCreate()
        LaunchWizard(GetType(LanguagesCreateAction))
    End Sub


    Friend Sub LaunchWizard(ByVal StartPage As Type)

        Using aero As New AeroWizard

            With aero
                .Title = "Language"
                .HeaderImage = Wizards.Resources.Languages.Image.language_48x48

                ' Exact type match: only LanguagesSelectLanguage sets WizardMode to Redirect. The
                ' other two starts leave the key unset.
                If StartPage Is GetType(LanguagesSelectLanguage) Then .Frame.WizardSession.Item("WizardMode") = WizardMode.Redirect

                ' The session values are written before Go so the first page has them. With no
                ' current concept, LanguagesSelectLanguage is still saved as NextPage, and its
                ' Redirect flag was set above.
                If WorkItem.Services.Get(Of ConceptService)().CurrentConcept IsNot Nothing Then
                    .Frame.SetSession("ConceptRef", WorkItem.Services.Get(Of ConceptService)().CurrentConcept)
                    .Frame.Go(StartPage)
                Else
                    .Frame.SetSession("NextPage", StartPage)
                    .Frame.Go(GetType(ConceptSelectConcept))
                End If

                If .ShowDialog(TorreTo.Shell.Common.Functions.ParentForm) = DialogResult.OK Then
                    WorkItem.Services.Get(Of ConceptService)().CurrentConcept = WorkItem.Services.Get(Of ConceptService)().CurrentConcept ' refresh view
                End If

            End With

        End Using

    End Sub

#End Region

End Class
