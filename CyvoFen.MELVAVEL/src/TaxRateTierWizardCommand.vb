' Opens the tax rate tier wizard modally, starting at a page picked by one of three private
' launchers. Each launcher calls LaunchWizard, which sets the title and header image and writes
' Manage mode when the start page is TaxRateTierSelectTaxRateTier. It then passes the current
' concept under "ConceptRef", or, lacking one, keeps the start page under "NextPage" and opens
' ConceptSelectConcept.
Imports TorreTo.CompositeUI
Imports TorreTo.Shell.Common

Public Class TaxRateTierWizardCommand
    Inherits ReflectionCommand

    Public Const TaxRateTierWizard As String = "Wizard.TaxRateTiers"
    Public Const TaxRateTierModifyWizard As String = "Wizard.TaxRateTiers.Modify"
    Public Const TaxRateTierCreateWizard As String = "Wizard.TaxRateTiers.Create"

    ''' <summary>
    ''' Each value matches a private Sub name below, for example TaxRateTierWizardCreateCommand and
    ''' LaunchTaxRateTiersWizardCreate.
    ''' </summary>
    Public Const LaunchTaxRateTiersWizardCommand As String = "LaunchTaxRateTiersWizard"
    Public Const TaxRateTierWizardModifyCommand As String = "LaunchTaxRateTiersWizardModify"
    Public Const TaxRateTierWizardCreateCommand As String = "LaunchTaxRateTiersWizardCreate"

    Public Sub New(ByVal CommandName As String, ByVal WorkItem As WorkItem)
        MyBase.New(CommandName, WorkItem)
    End Sub

    Private Sub LaunchTaxRateTiersWizard()
        LaunchWizard(GetType(Wizards.TaxRateTierSelectAction))
    End Sub

    Private Sub LaunchTaxRateTiersWizardModify()
        LaunchWizard(GetType(Wizards.TaxRateTierSelectTaxRateTier))
    End Sub

    Private Sub LaunchTaxRateTiersWizardCreate()
        LaunchWizard(GetType(Wizards.TaxRateTierSelectCreateAction))
    End Sub

    Friend Sub LaunchWizard(ByVal StartPage As Type)
        Using WizardForm As New TorreTo.Shell.Wizard.AeroWizard
            With WizardForm

                .Title = "Tax Rate Tier"
                .HeaderImage = Wizards.Resources.Taxes.Images.calculator_48

                ' Written before the concept branch, so Manage mode is in the session on both
                ' routes; the other two start pages leave it unset.
                If StartPage Is GetType(Wizards.TaxRateTierSelectTaxRateTier) Then .Frame.WizardSession("WizardMode") = Wizards.WizardUtilities.WizardMode.Manage

                If (WorkItem.Services.Get(Of ConceptService).CurrentConcept IsNot Nothing) Then
                    .Frame.SetSession("ConceptRef", WorkItem.Services.Get(Of ConceptService).CurrentConcept)
                    .Frame.Go(StartPage)
                Else
                    .Frame.SetSession("NextPage", StartPage)
                    .Frame.Go(GetType(Wizards.ConceptSelectConcept))
                End If

                ' Only OK triggers the CurrentConcept write-back; the Using block disposes the
                ' form whatever the result.
                If .ShowDialog(Functions.ParentForm) = DialogResult.OK Then WorkItem.Services.Get(Of ConceptService).CurrentConcept = WorkItem.Services.Get(Of ConceptService).CurrentConcept
            End With
        End Using
    End Sub

End Class
