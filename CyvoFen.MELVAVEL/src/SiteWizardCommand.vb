' Opens the site wizard as a modal dialog at one of three first pages, each chosen by a private
' launcher. LaunchWizard sets Manage mode only for SiteSelectSite. It then either shares the
' current concept under "ConceptRef" and goes to the page, or, with no current concept in
' ConceptService, saves the page under "NextPage" and opens ConceptSelectConcept.
Imports TorreTo.CompositeUI
Imports TorreTo.Shell.Common

Public Class SiteWizardCommand
    Inherits ReflectionCommand

    Public Const SiteWizard As String = "Wizard.Sites"
    Public Const SiteAddWizard As String = "Wizard.Sites.Add"
    Public Const SiteModifyWizard As String = "Wizard.Sites.Modify"

    ''' <summary>
    ''' Each value matches the name of a private Sub below: LaunchSiteWizard, LaunchSiteWizardAdd
    ''' and LaunchSiteWizardModify.
    ''' </summary>
    Public Const LaunchSiteWizardCommand As String = "LaunchSiteWizard"
    Public Const SiteWizardAddCommand As String = "LaunchSiteWizardAdd"
    Public Const SiteWizardModifyCommand As String = "LaunchSiteWizardModify"

    Public Sub New(ByVal CommandName As String, ByVal WorkItem As WorkItem)
        MyBase.New(CommandName, WorkItem)
    End Sub

    Private Sub LaunchSiteWizard()
        LaunchWizard(GetType(Wizards.SiteSelectAction))
    End Sub

    Private Sub LaunchSiteWizardModify()
        LaunchWizard(GetType(Wizards.SiteSelectSite))
    End Sub

    Private Sub LaunchSiteWizardAdd()
        LaunchWizard(GetType(Wizards.SiteSelectCreateAction))
    End Sub

    Friend Sub LaunchWizard(ByVal StartPage As Type)
        Using WizardForm As New TorreTo.Shell.Wizard.AeroWizard
            With WizardForm

                .Title = "Site"
                .HeaderImage = Wizards.Resources.Sites.Images.store_house_48

                ' SiteSelectSite is the start page of LaunchSiteWizardModify only, so only the
                ' modify entry point runs in Manage mode.
                If StartPage Is GetType(Wizards.SiteSelectSite) Then .Frame.WizardSession("WizardMode") = Wizards.WizardUtilities.WizardMode.Manage

                If (WorkItem.Services.Get(Of ConceptService).CurrentConcept IsNot Nothing) Then
                    .Frame.SetSession("ConceptRef", WorkItem.Services.Get(Of ConceptService).CurrentConcept)
                    .Frame.Go(StartPage)
                Else
                    .Frame.SetSession("NextPage", StartPage)
                    .Frame.Go(GetType(Wizards.ConceptSelectConcept))
                End If

                If .ShowDialog(Functions.ParentForm) = DialogResult.OK Then WorkItem.Services.Get(Of ConceptService).CurrentConcept = WorkItem.Services.Get(Of ConceptService).CurrentConcept

            End With
        End Using
    End Sub

End Class
