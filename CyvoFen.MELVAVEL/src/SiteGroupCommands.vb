' Opens the site group wizard modally at the first page its private starter names:
' SiteGroupSelectAction, SiteGroupSelectSiteGroup or SiteGroupSelectCreateAction. LaunchWizard
' tags the SiteGroupSelectSiteGroup start with Manage mode. It then either stores the current
' concept under "ConceptRef" and opens the page, or, when ConceptService has none, stores the page
' under "NextPage" and opens ConceptSelectConcept.
Imports TorreTo.CompositeUI
Imports TorreTo.Shell.Common

Public Class SiteGroupCommands
    Inherits ReflectionCommand

    Public Sub New(ByVal CommandName As String, ByVal WorkItem As WorkItem)
        MyBase.New(CommandName, WorkItem)
    End Sub

    'Site Group Wizard
    Private Sub SiteGroupWizard()
        LaunchWizard(GetType(Wizards.SiteGroupSelectAction))
    End Sub

    Private Sub SiteGroupWizardManage()
        LaunchWizard(GetType(Wizards.SiteGroupSelectSiteGroup))
    End Sub
    Private Sub SiteGroupWizardAdd()
        LaunchWizard(GetType(Wizards.SiteGroupSelectCreateAction))
    End Sub

    Friend Sub LaunchWizard(ByVal StartPage As Type)
        Using WizardForm As New TorreTo.Shell.Wizard.AeroWizard
            With WizardForm

                .Title = "Site Group"
                .HeaderImage = Wizards.Resources.SiteGroup.Images.net_48

                If StartPage Is GetType(Wizards.SiteGroupSelectSiteGroup) Then .Frame.WizardSession("WizardMode") = Wizards.WizardUtilities.WizardMode.Manage

                ' With a concept present, the start page opens directly and "NextPage" is never
                ' set; without one, this method never sets "ConceptRef".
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
