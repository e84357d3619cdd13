' Wizard page that asks whether an item uses tax tiers and records the answer on the item held in
' the wizard session under "ItemRef". On entry it sets the header from the session's wizard mode
' and concept, and each button then sets UseTaxOverrides and moves the wizard on to a different
' page.
Imports TorreTo.Shell.Wizard
Imports TorreTo.Shell
Imports TorreTo.Shell.Common
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.UI.FrameworkUI
Imports TorreTo.Data
Imports CyvoFen.MELVAVEL.Wizards.WizardUtilities

<System.ComponentModel.ToolboxItem(False)> _
Public Class ItemSelectTaxOverride
	''' <summary>
	''' Read from the session on every access, so each use sees whatever item the wizard currently
	''' holds.
	''' </summary>
	Private ReadOnly Property Item() As Item
		Get
			Return Frame.GetSession(Of Item)("ItemRef")
		End Get
	End Property

	Private Sub ItemSelectTaxOverride_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Me.Dock = DockStyle.Fill
	End Sub

	Private Sub ItemSelectTaxOverride_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
		Title = "Do you want to use tax tiers for this item?"
		cmdYes.Image = CyvoFen.MELVAVEL.Wizards.Resources.Items.Images.items_shield_green_48x48
		cmdNo.Image = CyvoFen.MELVAVEL.Wizards.Resources.Items.Images.items_shield_yellow_48x48

		' The concept's item count matters only in modify mode; with items present the header says
		' Managing, otherwise Adding.
		If Frame.GetSession(Of Cyvofen.MELVAVEL.Wizards.WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
			Dim currentConcept As Concept = Frame.GetSession(Of Concept)("ConceptRef")
			If currentConcept.Items.Count > 0 Then
				HeaderTitle = String.Format("Managing '{0}'", Item.Name)
			Else
				HeaderTitle = String.Format("Adding '{0}'", Item.Name)
			End If
		Else
			HeaderTitle = String.Format("Adding '{0}'", Item.Name)
		End If
	End Sub

	Private Sub cmdYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYes.Click
		' Yes turns overrides off and skips tax entry, going straight to the save page.
		Item.UseTaxOverrides = False
		Frame.Go(GetType(ItemSaveExit))
	End Sub

	Private Sub cmdNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNo.Click
		' No turns overrides on and continues to the page where taxes are entered.
		Item.UseTaxOverrides = True
		Frame.Go(GetType(ItemEnterTaxes))
	End Sub
End Class
