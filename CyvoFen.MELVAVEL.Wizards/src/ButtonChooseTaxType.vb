' A wizard page where the user chooses how tax applies to a button's item, stored as the ItemType
' of the ButtonProperties object in the wizard session. On entering, it fills in the page and help
' text, checks the option that matches the stored ItemType, and picks the next page from the
' session's Concept and ScreenButton. On leaving, it writes the checked option back. All of its
' state comes from Frame session entries that earlier pages must have filled.
Imports System.ComponentModel
Imports CyvoFen.MELVAVEL.DataObjects
Imports CyvoFen.MELVAVEL.DataObjects.ButtonProperties
Imports CyvoFen.MELVAVEL.Wizards.Resources
Imports TorreTo.Shell.Wizard
Imports TorreTo.Shell.Wizard.WizardMessageBox

<ToolboxItem(False)> _
Public Partial Class ButtonChooseTaxType
	Inherits SegoeUIWizardPage

	Private ReadOnly Property ButtonProperties() As CyvoFen.MELVAVEL.DataObjects.ButtonProperties
		Get
			' The session is read on every access, so if ButtonPropertiesRef is replaced, later
			' reads return the new object.
			Return Frame.GetSession(Of CyvoFen.MELVAVEL.DataObjects.ButtonProperties)("ButtonPropertiesRef")
		End Get
	End Property

	Private ReadOnly Property WizardMode() As CyvoFen.MELVAVEL.Wizards.WizardUtilities.WizardMode
		Get
			Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
		End Get
	End Property

	Private ReadOnly Property Concept() As CyvoFen.MELVAVEL.DataObjects.Concept
		Get
			Return Frame.GetSession(Of Concept)("ConceptRef")
		End Get
	End Property

	Private ReadOnly Property ButtonName() As String
		Get
			' The Button entry wins. Without it, the ScreenButton entry must be set, or reading
			' Name fails on Nothing.
			If Frame.GetSession(Of Button)("ButtonRef") Is Nothing Then
				Return Frame.GetSession(Of ScreenButton)("ScreenButtonRef").Name
			Else
				Return Frame.GetSession(Of Button)("ButtonRef").Name
			End If
		End Get
	End Property

	Private Sub ButtonChooseTaxType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
		Dock = DockStyle.Fill
	End Sub

	Private Sub ButtonChooseTaxType_WizardPageEnter(ByVal sender As System.Object, ByVal e As PageEventArgs) Handles Me.WizardPageEnter
		Cursor.Current = Windows.Forms.Cursors.WaitCursor

		SetPropertiesFromResource()
		' If ItemType matches none of the three values, every option stays unchecked, and leaving
		' the page keeps the old value.
		optTaxed.Checked = ButtonProperties.ItemType = ItemTypes.Taxed
		optTaxIncluded.Checked = ButtonProperties.ItemType = ItemTypes.TaxIncluded
		optNotTaxed.Checked = ButtonProperties.ItemType = ItemTypes.NotTaxed

		SetNextPage()

		Cursor.Current = Cursors.Default
	End Sub

	Private Sub ButtonChooseTaxType_WizardPageLeave(ByVal sender As System.Object, ByVal e As PageEventArgs) _
	Handles Me.WizardPageLeave
		If optTaxed.Checked Then
			ButtonProperties.ItemType = ItemTypes.Taxed
		ElseIf optTaxIncluded.Checked Then
			ButtonProperties.ItemType = ItemTypes.TaxIncluded
		ElseIf optNotTaxed.Checked Then
			ButtonProperties.ItemType = ItemTypes.NotTaxed
		End If
	End Sub

	Private Sub linkWhatShouldIDo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWhatShouldIDo.LinkClicked
		Frame.HelpDialog.Show()
	End Sub

	Private Sub SetNextPage()
		' Prep categories come first, then prep sequences, then advanced options for a screen
		' button; otherwise the page goes to the modifier action.
		If Frame.GetSession(Of Concept)("ConceptRef").PrepCategories.Count > 0 Then
			NextPage = GetType(ButtonSelectPrepCategory)
		Else
			If Frame.GetSession(Of Concept)("ConceptRef").PrepSequences.Count > 0 Then
				NextPage = GetType(ButtonSelectPrepSequence)
			Else
				If Not Frame.GetSession(Of ScreenButton)("ScreenButtonRef") Is Nothing Then
					' This runs on entry, before the Leave handler, so the tax choice is later
					' written to the screen button's own ButtonProperties.
					Frame.WizardSession("ButtonPropertiesRef") = Frame.GetSession(Of ScreenButton)("ScreenButtonRef").ButtonProperties
					NextPage = GetType(ButtonSelectAdvancedOptions)
				Else
					NextPage = GetType(ButtonModifierSelectAction)
				End If
			End If
		End If
	End Sub

	Private Sub SetPropertiesFromResource()
		Title = "How is tax applied for this item"

		' Any mode other than WizardModify, including an unset one, gets the adding header.
		Select Case WizardMode
			Case WizardUtilities.WizardMode.WizardModify
				HeaderTitle = String.Format(Generic.Text.WizardHeader_Managing, ButtonName)
			Case Else
				HeaderTitle = String.Format(Generic.Text.WizardHeader_Adding, ButtonName)
		End Select

		linkWhatShouldIDo.Text = Generic.Text.HelpLinkText_WhatShouldIDo

		' The help title copies the link text, so it must be set after the link text.
		Frame.HelpDialog.Title = linkWhatShouldIDo.Text
		Frame.HelpDialog.HelpText = Buttons.Text.ChooseTaxType_HelpText

        With optTaxed
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Taxes.Images.tax_blue_right_48x48
        End With

        With optTaxIncluded
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Taxes.Images.tax_blue_right_48x48
        End With

        With optNotTaxed
            .ImageType = VistaRadioButton.ImageTypes.Custom
            .Image = Taxes.Images.tax_blue_right_48x48
        End With
	End Sub

End Class
