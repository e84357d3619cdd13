' Offers the first choice for modifier changes to many buttons: rebuild modifiers at once and
' finish the wizard, or go on to the advanced pop-up options page. Each button stores its choice
' as the controller's SalesChangeType before acting, and the advanced page relies on that value to
' start from new objects.
Imports System.ComponentModel
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports CyvoFen.MELVAVEL.Wizards.Resources

<System.ComponentModel.ToolboxItem(False)> _
Public Class MultiRecChangeButtonSalesModifiersSelectOption
    Inherits SegoeUIWizardPage

#Region "Properties"
	' Wizard Controller
	Private ReadOnly Property WizardController() As MultiRecChangeWizardController
		Get
			Return Frame.GetSession(Of MultiRecChangeWizardController)("WizardController")
		End Get
	End Property

#End Region

#Region "Wizard Page Processing Events"
    Private Sub MultiRecChangeButtonSalesModifiersSelectOption_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dock = DockStyle.Fill
    End Sub
    Private Sub MultiRecChangeButtonSalesModifiersSelectOption_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
        ' Both command buttons are enabled on every entry, whatever state they were left in.
        cmdRebuildModifiers.Enabled = True
        cmdUpdateModifierAdvancedOptions.Enabled = True
        SetPropertiesFromResources()
    End Sub
#End Region

#Region "Support Code"
    Private Sub cmdRebuildModifiers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRebuildModifiers.Click
        WizardController.SalesChangeType = WizardUtilities.SalesMultipleRecordChangeType.Modifiers
        ' UpdateModifiers receives the parent form and runs before Finish, so the wizard closes
        ' only after the update call returns.
        WizardController.UpdateModifiers(ParentForm)
        Frame.Finish()
    End Sub

    Private Sub cmdUpdateModifierAdvancedOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdateModifierAdvancedOptions.Click
        ' ButtonModifiers has to be set before Go, because the advanced page checks it on entry to
        ' decide whether to create new Button, ButtonProperties and Status objects.
        WizardController.SalesChangeType = WizardUtilities.SalesMultipleRecordChangeType.ButtonModifiers
        Frame.Go(GetType(MultiRecChangeButtonSalesModifiersAdvanceOption1))
    End Sub
    Private Sub SetPropertiesFromResources()
        Title = "What do you want to change?"
        cmdRebuildModifiers.Image = Resources.ModifierGroup.Images.Modifier_Blue_Right_48x48
        cmdUpdateModifierAdvancedOptions.Image = Resources.Buttons.Images.Button_Settings_48x48
    End Sub
#End Region

End Class
