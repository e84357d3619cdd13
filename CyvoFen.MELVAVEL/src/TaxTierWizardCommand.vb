' Opens the tax tier wizard modally at one of three first pages, one per private launcher, all
' through LaunchWizard. It uses the same calculator_48 header image as the tax rate tier wizard
' and sets Manage mode for TaxTierSelectTaxTier. It then either hands over the current concept as
' "ConceptRef", or, when ConceptService has none, saves the start page under "NextPage" and opens
' ConceptSelectConcept.
Imports TorreTo.CompositeUI
Imports TorreTo.Shell.Common

Public Class TaxTierWizardCommand
    Inherits ReflectionCommand

    Public Const TaxTierWizard As String = "Wizard.TaxTiers"
    Public Const TaxTierModifyWizard As String = "Wizard.TaxTiers.Modify"
    Public Const TaxTierCreateWizard As String = "Wizard.TaxTiers.Create"

    ''' <summary>
    ''' The values match the private Sub names below character for character, for example
    ''' TaxTierWizardModifyCommand and LaunchTaxTiersWizardModify.
    ''' </summary>
    Public Const LaunchTaxTiersWizardCommand As String = "LaunchTaxTiersWizard"
    Public Const TaxTierWizardModifyCommand As String = "LaunchTaxTiersWizardModify"
    Public Const TaxTierWizardCreateCommand As String = "LaunchTaxTiersWizardCreate"

    Public Sub New(ByVal CommandName As String, ByVal WorkItem As WorkItem)
        MyBase.New(CommandName, WorkItem)
    End Sub

    Private Sub LaunchTaxTiersWizard()
        LaunchWizard(GetType(Wizards.TaxTierSelectAction))
    End Sub

    Private Sub LaunchTaxTiersWizardModify()
        LaunchWizard(GetType(Wizards.TaxTierSelectTaxTier))
    End Sub

    Private Sub LaunchTaxTiersWizardCreate()
        LaunchWizard(GetType(Wizards.TaxTierSelectCreateAction))
    End Sub

    Friend Sub LaunchWizard(ByVal StartPage As Type)
        Using WizardForm As New TorreTo.Shell.Wizard.AeroWizard
            With WizardForm

                .Title = "Tax Tier"
                .HeaderImage = Wizards.Resources.Taxes.Images.calculator_48

                If StartPage Is GetType(Wizards.TaxTierSelectTaxTier) Then .Frame.WizardSession("WizardMode") = Wizards.WizardUtilities.WizardMode.Manage

                ' With a concept present, the start page opens directly; without one,
                ' ConceptSelectConcept opens first and this method does not set "ConceptRef".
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
