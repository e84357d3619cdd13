' Handles the screen designer controls that edit the selected button (POSiButton) and rearrange
' the screen's master buttons. Paired toggle handlers write one coupon or access flag to a
' BaseComp button and keep the pair's checked states opposite. The sort handler deals the existing
' slots and sizes out to buttons in name order, then redraws with LoadLayout. The manage links
' open a wizard and reload the edited objects on OK. The color handler turns the dropdown text
' into an index into POSiButtonColors and repaints the selected button.
Imports TorreTo.Shell.Common.Controls
Imports Cyvofen.MELVAVEL.Wizards.Resources.Items
Imports Cyvofen.MELVAVEL.DataObjects
Imports DevComponents.DotNetBar
Namespace Designers
Partial Public Class ScreenDesigner
	Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region " Events "

	''' <summary>
	''' Each toggle handler here exits when nothing is selected or the button is not BaseComp.
	''' Otherwise it writes one flag, checks itself and unchecks its partner, so the pair always
	''' shows the stored value.
	''' </summary>
	Private Sub btnManagerAccess_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnManagerAccess.Click
		If POSiButton Is Nothing Then Exit Sub
		If POSiButton.Button.Button.ButtonType = Button.ButtonTypes.BaseComp Then
			' Access level lives on ButtonProperties of the outer button, while the coupon toggles
			' below write to Button.Button.Coupon.
			POSiButton.Button.ButtonProperties.RequiresManager = True
			btnRegularUsersAccess.Checked = False
			btnManagerAccess.Checked = True
		End If
	End Sub

	Private Sub btnRegularUsersAccess_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnRegularUsersAccess.Click
		If POSiButton Is Nothing Then Exit Sub
		If POSiButton.Button.Button.ButtonType = Button.ButtonTypes.BaseComp Then
			POSiButton.Button.ButtonProperties.RequiresManager = False
			btnRegularUsersAccess.Checked = True
			btnManagerAccess.Checked = False
		End If
	End Sub

	Private Sub btnReportAsDiscount_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnReportAsDiscount.Click
		If POSiButton Is Nothing Then Exit Sub
		If POSiButton.Button.Button.ButtonType = Button.ButtonTypes.BaseComp Then
			POSiButton.Button.Button.Coupon.ReportAsDiscount = True
			btnReportAsDiscount.Checked = True
			btnReportRegular.Checked = False
		End If
	End Sub

	Private Sub btnReportRegular_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnReportRegular.Click
		If POSiButton Is Nothing Then Exit Sub
		If POSiButton.Button.Button.ButtonType = Button.ButtonTypes.BaseComp Then
			POSiButton.Button.Button.Coupon.ReportAsDiscount = False
			btnReportAsDiscount.Checked = False
			btnReportRegular.Checked = True
		End If
	End Sub

	Private Sub btnLowestPriced_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnLowestPriced.Click
		If POSiButton Is Nothing Then Exit Sub
		If POSiButton.Button.Button.ButtonType = Button.ButtonTypes.BaseComp Then
			' CompOption holds one of two values, and the highest-price handler below writes the
			' other one.
			POSiButton.Button.Button.Coupon.CompOption = Coupon.CouponOptions.LowestValue
			btnLowestPriced.Checked = True
			btnHighestPrice.Checked = False
		End If
	End Sub

	Private Sub btnHighestPrice_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnHighestPrice.Click
		If POSiButton Is Nothing Then Exit Sub
		If POSiButton.Button.Button.ButtonType = Button.ButtonTypes.BaseComp Then
			POSiButton.Button.Button.Coupon.CompOption = Coupon.CouponOptions.HighestValue
			btnLowestPriced.Checked = False
			btnHighestPrice.Checked = True
		End If
	End Sub

	Private Sub btnMultipleUse_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnMultipleUse.Click
		If POSiButton Is Nothing Then Exit Sub
		If POSiButton.Button.Button.ButtonType = Button.ButtonTypes.BaseComp Then
			POSiButton.Button.Button.Coupon.OnePerCheck = False
			btnMultipleUse.Checked = True
			btnSingleUse.Checked = False
		End If
	End Sub

	Private Sub btnSingleUse_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnSingleUse.Click
		If POSiButton Is Nothing Then Exit Sub
		If POSiButton.Button.Button.ButtonType = Button.ButtonTypes.BaseComp Then
			POSiButton.Button.Button.Coupon.OnePerCheck = True
			btnMultipleUse.Checked = False
			btnSingleUse.Checked = True
		End If
	End Sub

	Private Sub btnApplyToFirstSeparateCheck_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnApplyToFirstSeparateCheck.Click
		If POSiButton Is Nothing Then Exit Sub
		If POSiButton.Button.Button.ButtonType = Button.ButtonTypes.BaseComp Then
			' ExcludeFromCheck is set True by this handler and False by its partner below.
			POSiButton.Button.Button.Coupon.ExcludeFromCheck = True
			btnApplyToFirstSeparateCheck.Checked = True
			btnDoNotApplyToFirstSeparateCheck.Checked = False
		End If
	End Sub

	Private Sub btnDoNotApplyToFirstSeparateCheck_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnDoNotApplyToFirstSeparateCheck.Click
		If POSiButton Is Nothing Then Exit Sub
		If POSiButton.Button.Button.ButtonType = Button.ButtonTypes.BaseComp Then
			POSiButton.Button.Button.Coupon.ExcludeFromCheck = False
			btnApplyToFirstSeparateCheck.Checked = False
			btnDoNotApplyToFirstSeparateCheck.Checked = True
		End If
	End Sub

	''' <summary>
	''' Slots are fixed and only owners change. Every existing slot, with its default size, is
	''' reassigned to the buttons in the order their names sort.
	''' </summary>
	Private Sub cmdSortAZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSortAZ.Click
		Me.Cursor = Cursors.WaitCursor

		Dim positionIndex As Integer

		Dim sBList As New Dictionary(Of Integer, ButtonProperties.ButtonSizes)
		For Each sB As ScreenButton In Screen.MasterScreenButtons
			' Keys are sequence numbers built from row and column, so two buttons in the same cell
			' would make Add throw.
			sBList.Add(GetSequenceNumberFromRowCol(sB.Row, sB.Column), sB.ButtonProperties.DefaultSize)
		Next
		Dim positions As New List(Of KeyValuePair(Of Integer, ButtonProperties.ButtonSizes))

		For Each kvp As KeyValuePair(Of Integer, ButtonProperties.ButtonSizes) In sBList
			positions.Add(kvp)
		Next

		' Slots are ordered by the key comparer so that they can be dealt out in order.
		positions.Sort(AddressOf CompareKeysForKVPofIntButtonSizes)

		Dim buttonnamedic As New Dictionary(Of Guid, String)
		Dim names As New List(Of KeyValuePair(Of Guid, String))

		For Each sB As ScreenButton In Screen.MasterScreenButtons
			' Button IDs key this dictionary, so a repeated ID throws here.
			buttonnamedic.Add(sB.ID, sB.Name)
		Next

		For Each kvp As KeyValuePair(Of Guid, String) In buttonnamedic
			names.Add(kvp)
		Next

		' Names are ordered by the value comparer, and that order decides which button gets which
		' slot.
		names.Sort(AddressOf CompareValuesForKVPOfGuidString)

		' positionIndex is the index into positions, not a screen column. Both lists come from the
		' same MasterScreenButtons, so it never runs past the end.
		positionIndex = 0
		For Each bnamekvp As KeyValuePair(Of Guid, String) In names
			For Each sB As Cyvofen.MELVAVEL.DataObjects.ScreenButton In Screen.MasterScreenButtons
				If sB.ID = bnamekvp.Key Then
					' Suppose slots sort ascending and names sort A to Z, with Zed at slot 1 (size
					' S) and Abe at slot 4 (size L). Abe then gets slot 1 with size S, and Zed
					' gets slot 4 with size L.
					sB.Row = GetRowFromSequenceNumber(positions(positionIndex).Key)
					sB.Column = GetColumnFromSequenceNumber(positions(positionIndex).Key)
					sB.ButtonProperties.DefaultSize = positions(positionIndex).Value
					positionIndex += 1
					Exit For
				End If
			Next
		Next

		' The layout is rebuilt from the changed rows and columns, and the change is flagged so
		' that it can be saved.
		LoadLayout()
		PendingChanges = True
		Me.Cursor = Cursors.Default
	End Sub


#End Region

#Region "Managing Button"

	Private Sub cmdManageItem_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles cmdManageItem.LinkClicked
		' Any exception, including a null POSiButton, ends the handler and its message is shown.
		Try
			' The wizard opens only when the button has an item, and that item is handed over by
			' reference as ItemRef.
			If POSiButton.Button.Button.Item IsNot Nothing Then
				Dim wizParams As New Dictionary(Of String, Object)
				Dim img As Bitmap = Images.barcode_48
				Dim name As String = "Manage an Item Wizard"

				With wizParams
					.Add("WizardMode", WizardUtilities.WizardMode.WizardModify)
					.Add("ItemRef", POSiButton.Button.Button.Item)
					.Add("CalledFromScreenDesigner", True)
				End With
				Dim result As DialogResult = LaunchWizard(name, img, GetType(ItemSelectModifyAction), wizParams)
				If result = DialogResult.OK Then
					' Item data is reloaded only on OK, so the panel shows what the wizard saved.
					' Cancel leaves it untouched.
					POSiButton.Button.Button.Item.Load(False)
					SetAssociatedItem()
				End If
			End If
		Catch ex As Exception
			System.Windows.Forms.MessageBox.Show(Me, ex.Message)
		End Try
	End Sub

	Private Sub cmdManageButton_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles cmdManageButton.LinkClicked
		Dim success As Boolean
		' A failure in a wizard or a reload ends the handler with its message shown, leaving the UI as it was.
		Try
			If POSiButton.Button.Button IsNot Nothing Then
				Dim wizParams As New Dictionary(Of String, Object)
				Dim img As Bitmap = Images.barcode_48

				Dim wizMode As WizardUtilities.WizardMode = WizardUtilities.WizardMode.WizardModify

				With wizParams
					.Add("WizardMode", wizMode)
					Dim name As String
					' BaseComp and POSiScreenKey buttons share the coupon wizard and also pass the
					' coupon. All other types get the plain button wizard.
					Select Case POSiButton.Button.Button.ButtonType
						Case Button.ButtonTypes.BaseComp, Button.ButtonTypes.POSiScreenKey
							name = "Manage Base Comp Wizard"
							.Add("CouponRef", POSiButton.Button.Button.Coupon)
							.Add("ButtonRef", POSiButton.Button.Button)
							.Add("ButtonPropertiesRef", POSiButton.Button.Button.Properties)
							Dim result As DialogResult = LaunchWizard(name, img, GetType(CouponSelectManageAction), wizParams)
							If result = DialogResult.OK Then
								success = True
							Else
								success = False
							End If

						Case Else
							name = "Manage Base Button Wizard"
							.Add("ButtonRef", POSiButton.Button.Button)
							.Add("ButtonPropertiesRef", POSiButton.Button.Button.Properties)
							Dim result As DialogResult = LaunchWizard(name, img, GetType(ButtonSelectModifyAction), wizParams)
							If result = DialogResult.OK Then
								success = True
							Else
								success = False
							End If
					End Select

				End With

				If success Then
					' The inner button is always reloaded. The outer one is reloaded only when it
					' has a non-empty ID, then the UI properties are refreshed from the reloaded
					' data.
					POSiButton.Button.Button.Load(False)
					If POSiButton.Button.ID <> Guid.Empty Then
						POSiButton.Button.Load(False)
					End If
					RefreshButtonUIProperties()
				End If
			End If
		Catch ex As Exception
			System.Windows.Forms.MessageBox.Show(Me, ex.Message)
		End Try

	End Sub


#End Region

#Region "Button color logic"


	Private Sub LoadButtonColorDropdown()

		For Each conceptColor As Color In GetConceptColors()
			' Each concept color is shown by the name stored for it in POSiButtonColors, and
			' cmbPosiColor_Click later maps that name back to a number.
			Me.cmbPosiColor.Items.Add(POSiButtonColors.ToDictionary.Item(conceptColor))
		Next

	End Sub


	Private Sub cmbPosiColor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmbPosiColor.Click
		'find the concept color number of this text
		Dim selectedColor As Color
		Dim newColor As Integer
		' The chosen text is matched case-insensitively against fixed names. A name not listed
		' leaves newColor at 0, which selects the same entry as black.
		Select Case LCase(cmbPosiColor.SelectedItem.ToString())
			Case "blue"
				newColor = 1
			Case "light blue"
				newColor = 9
			Case "red"
				newColor = 4
			Case "light red"
				newColor = 12
			Case "green"
				newColor = 2
			Case "light green"
				newColor = 10
			Case "magenta"
				newColor = 5
			Case "light magenta"
				newColor = 13
			Case "cyan"
				newColor = 3
			Case "light cyan"
				newColor = 11
			Case "brown"
				newColor = 6
			Case "light grey"
				newColor = 7
			Case "black"
				newColor = 0
			Case "yellow"
				newColor = 14
			Case "dark grey"
				newColor = 8
		End Select
		' newColor is used as a position in POSiButtonColors.ToArray(), so that array's order must
		' match the numbers above.
		selectedColor = POSiButtonColors.ToArray()(newColor)
		'Redraw the screen with the new color!
		If cmbPosiColor.Tag = "yes" Then
			screenLayout.SelectedButton.ChangeColor(selectedColor)
		End If
		cmbPosiColor.Tag = "yes"
		' Changes made while the controls are being filled by code are not flagged as unsaved.
		If Not LoadingControls Then
			PendingChanges = True
		End If
	End Sub


#End Region

End Class
End Namespace
