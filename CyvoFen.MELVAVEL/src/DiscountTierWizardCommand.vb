' Opens the discount tier wizard as a modal dialog at the action, create or select-tier page,
' chosen by three private launchers. LaunchWizard marks redirect mode only for the select-tier
' start. It attaches the current concept or detours through concept selection. On OK it reassigns
' the current concept, and the Using block disposes the wizard afterwards.
Imports System.Drawing

Imports CyvoFen.MELVAVEL.Wizards
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities
Imports TorreTo.CompositeUI
Imports TorreTo.CompositeUI.Commands
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard

Public Class DiscountTierWizardCommand
    Inherits ReflectionCommand


#Region " Constants "

    Public Const DiscountTierWizard As String = "Wizard.DiscountTiers"
    Public Const DiscountTierCreateWizard As String = "Wizard.DiscountTiers.Create"
    Public Const DiscountTierModifyWizard As String = "Wizard.DiscountTiers.Modify"
    Public Const LaunchDiscountTierWizardModule As String = "LaunchDiscountTiersWizard"

    ''' <summary>
    ''' These strings equal the names of the Create and Modify launch methods below. The module
    ''' constant matches LaunchDiscountTiersWizard, with the plural "Tiers".
    ''' </summary>
    Public Const DiscountTierWizardCreateCommand As String = "LaunchDiscountTiersWizardCreate"
    Public Const DiscountTierWizardModifyCommand As String = "LaunchDiscountTiersWizardModify"

#End Region

#Region " Constructor(s) "


    Public Sub New(ByVal CommandName As String, ByVal WorkItem As WorkItem)
        MyBase.New(CommandName, WorkItem)
    End Sub

#End Region

#Region " Wizard Launching "

    Private Sub LaunchDiscountTiersWizard()
        LaunchWizard(GetType(DiscountTierSelectAction))
    End Sub

    Private Sub LaunchDiscountTiersWizardCreate()
        LaunchWizard(GetType(DiscountTierSelectCreateAction))
    End Sub

    Private Sub LaunchDiscountTiersWizardModify()
        LaunchWizard(GetType(DiscountTierSelectDiscountTier))
    End Sub

    ''' <summary>
    ''' Only the start page varies. Title "Discount Tier" and the coin image are fixed for every
    ''' entry point.
    ''' </summary>
    Friend Sub LaunchWizard(ByVal StartPage As Type)

        Using aero As New AeroWizard

            With aero
                .Title = "Discount Tier"
                .HeaderImage = Wizards.Resources.Discounts.Images.coin_48
                ' Only DiscountTierSelectDiscountTier gets Redirect, matched by exact type. The
                ' action and create starts leave WizardMode unset.
                If StartPage Is GetType(DiscountTierSelectDiscountTier) Then .Frame.WizardSession.Item("WizardMode") = WizardMode.Redirect

                ' ConceptRef is set before Go so the first page finds it. With no current concept,
                ' StartPage is saved as NextPage and concept selection opens instead.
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
