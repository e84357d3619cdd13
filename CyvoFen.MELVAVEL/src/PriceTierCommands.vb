' Opens the price tier group wizard as a modal dialog from one of three private starters, each
' passing its own first page to LaunchWizard. LaunchWizard sets Manage mode for
' PriceTierSelectPriceTierGroup. It then shares the current concept under "ConceptRef", or, if
' ConceptService has none, stores the start page under "NextPage" and opens ConceptSelectConcept.
Imports TorreTo.CompositeUI
Imports TorreTo.Shell.Common

Public Class PriceTierCommands
    Inherits ReflectionCommand

    Public Sub New(ByVal CommandName As String, ByVal WorkItem As WorkItem)
        MyBase.New(CommandName, WorkItem)
    End Sub

    'Price Tier Wizard
    Private Sub PriceTiersWizard()
        LaunchWizard(GetType(Wizards.PriceTierSelectGroupAction))
    End Sub

    Private Sub PriceTiersWizardManage()
        LaunchWizard(GetType(Wizards.PriceTierSelectPriceTierGroup))
    End Sub

    Private Sub PriceTiersWizardAdd()
        LaunchWizard(GetType(Wizards.PriceTierSelectGroupCreateAction))
    End Sub

    Friend Sub LaunchWizard(ByVal StartPage As Type)
        Using WizardForm As New TorreTo.Shell.Wizard.AeroWizard
            With WizardForm

                .Title = "Price Tier Group"
                .HeaderImage = Wizards.Resources.PriceTiers.Images.sign_dollar_48

                ' Only the PriceTiersWizardManage start page gets Manage mode; the other two start
                ' pages leave WizardMode unset here.
                If StartPage Is GetType(Wizards.PriceTierSelectPriceTierGroup) Then .Frame.WizardSession("WizardMode") = Wizards.WizardUtilities.WizardMode.Manage

                If (WorkItem.Services.Get(Of ConceptService).CurrentConcept IsNot Nothing) Then
                    .Frame.SetSession("ConceptRef", WorkItem.Services.Get(Of ConceptService).CurrentConcept)
                    .Frame.Go(StartPage)
                Else
                    .Frame.SetSession("NextPage", StartPage)
                    .Frame.Go(GetType(Wizards.ConceptSelectConcept))
                End If

                ' Any result other than OK skips this write-back, and the Using block disposes the
                ' form either way.
                If .ShowDialog(Functions.ParentForm) = DialogResult.OK Then WorkItem.Services.Get(Of ConceptService).CurrentConcept = WorkItem.Services.Get(Of ConceptService).CurrentConcept

            End With
        End Using
    End Sub

End Class
