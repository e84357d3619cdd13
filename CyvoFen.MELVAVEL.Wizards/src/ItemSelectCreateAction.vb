Imports CyvoFen.MELVAVEL.Wizards.Resources
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard

Public Class ItemSelectCreateAction

	''' <summary>
	''' Set the Dock style to Fill
	''' </summary>
	Private Sub ItemSelectCreateAction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		Me.Dock = DockStyle.Fill
	End Sub

	''' <summary>
	''' Set the page title
	''' </summary>
	Private Sub ItemSelectCreateAction_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
		Me.Title = "How would you like to create your new item?"

		cmdCreateNew.Image = Items.Images.items_add_48x48
		cmdCopyItem.Image = Items.Images.items_search_48x48
		cmdCopyNoAdvanced.Image = Items.Images.items_search_48x48

		' Entering requires a Concept under ConceptRef; any other value throws here.
		If Not TypeOf (Me.Frame.WizardSession("ConceptRef")) Is Concept Then
			Throw New NullReferenceException("Concept Reference must be set to Frame.WizardSession(""ConceptRef"")")
		End If
		Dim Concept As Concept = Me.Frame.GetSession(Of Concept)("ConceptRef")
		' Items are loaded only when the list is empty, so a concept with no items is reloaded on
		' every entry.
		If Concept.Items.Count = 0 Then Concept.LoadItems(False)

		' With no existing items there is nothing to copy, so both copy choices are disabled.
		cmdCopyItem.Enabled = Concept.Items.Count > 0
		cmdCopyNoAdvanced.Enabled = Concept.Items.Count > 0
		Concept = Nothing
	End Sub

	''' <summary>
	''' Navigate to the create new item page
	''' </summary>
	Private Sub cmdCreateNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateNew.Click
		'If Selecting an item from the global list then navigate there, otherwise navigate to the name page
		Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardAdd
		Dim Concept As Concept = Me.Frame.GetSession(Of Concept)("ConceptRef")
		Me.Frame.WizardSession("ItemRef") = Concept.CreateItem
		' When the global item list is enabled the user starts from a global item instead of
		' naming one.
		If Concept.GlobalItemListEnabled = False Then
			Me.Frame.Go(GetType(ItemEnterName))
		Else
			Me.Frame.Go(GetType(GlobalItemSelectGlobalItem))
		End If
		Concept = Nothing
	End Sub

	''' <summary>
	'''  Navigate to the copy item page (copy all steps)
	''' </summary>
	Private Sub cmdCopyItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyItem.Click
		Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardCopy
		' Both copy paths share the same next page and differ only in this flag.
		Me.Frame.WizardSession("CopyAdvanced") = True
		Me.Frame.Go(GetType(ItemSelectItem))
	End Sub

	Private Sub cmdCopyNoAdvanced_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyNoAdvanced.Click
		Me.Frame.WizardSession("WizardMode") = WizardUtilities.WizardMode.WizardCopy
		Me.Frame.WizardSession("CopyAdvanced") = False
		Me.Frame.Go(GetType(ItemSelectItem))
	End Sub
End Class
