Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
Imports TorreTo.UI.FrameworkUI
Imports TorreTo.Data

<System.ComponentModel.ToolboxItem(False)> _
Public Class ItemTurnOnOff
	Private ReadOnly Property Item() As Item
		Get
			Return Frame.GetSession(Of Item)("ItemRef")
		End Get
	End Property
	Private Sub ItemTurnOnOff_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Me.Dock = DockStyle.Fill
	End Sub

	Private Sub ItemSelectTurnOnOff_WizardPageEnter(ByVal sender As Object, ByVal e As PageEventArgs) Handles MyBase.WizardPageEnter
		' The page text follows the current Disabled flag, the same flag the click handler tests,
		' so the prompt always matches the action taken.
		If Frame.GetSession(Of Item)("ItemRef").Disabled Then
			Title = String.Format("Would you like to turn on {0}?", Item.Name)
			cmdTurnOnOff.Text = "Yes, turn on this Item"
			cmdTurnOnOff.Description = "All settings have retained their last know values."
			cmdTurnOnOff.Image = CyvoFen.MELVAVEL.Wizards.Resources.Items.Images.items_shield_apply_48x48
		Else
			Title = String.Format("Are you sure you want to turn off {0}?", Item.Name)
			cmdTurnOnOff.Text = "I'm sure, turn off this Item"
			cmdTurnOnOff.Description = "Disable this Item. I don't want to use it anymore."
			cmdTurnOnOff.Image = CyvoFen.MELVAVEL.Wizards.Resources.Items.Images.items_shield_delete_48x48
		End If
	End Sub

	Private Sub cmdTurnOnOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTurnOnOff.Click
		With Item
			'OK if we got here we want to either turn ON or OFF a item based on current state....
			If .Disabled Then
				'TURN ON and continue w/modify wizard - even though we don't need all the info or wizard...doing this for consistency w/user already knows and has used 'the properties wizard...
				.Disabled = False
				' In both branches the new state is saved before the wizard leaves this page.
				.Save(False)
				Frame.Go(GetType(ItemSelectModifyAction))
			Else
				'OK RUN - turn it off!
				.Disabled = True
				' Turning off ends the wizard here instead of offering further pages to modify.
				.Save(False)
				Frame.Finish()
			End If

		End With
	End Sub
End Class
