Option Explicit On
Option Infer On

Imports TorreTo.Shell.Wizard
Imports System.ComponentModel

''' <summary>
''' Last step in finishing the button and saving it to the database.
''' </summary>
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Public Class ButtonSaveExit
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region " Properties "

''' <summary>
''' Gets the Button being defined.
''' </summary>
Private ReadOnly Property Button() As Cyvofen.MELVAVEL.DataObjects.Button
Get
    Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button)("ButtonRef")
End Get
End Property

Private ReadOnly Property Concept As Cyvofen.MELVAVEL.DataObjects.Concept
Get
    Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
End Get
End Property

''' <summary>
''' The ScreenButton being affected (present when button is being defined for a screen).
''' </summary>
Private ReadOnly Property ScreenButton() As Cyvofen.MELVAVEL.DataObjects.ScreenButton
Get
    Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ScreenButton)("ScreenButtonRef")
End Get
End Property

''' <summary>
''' A list of Buttons to use to update the button(s)' definition when the definition exists at the screen level (only one will have it after saving).
''' </summary>
Private Property ButtonItemList() As Dictionary(Of Guid, Cyvofen.MELVAVEL.DataObjects.Button)
Get
    ' This is Nothing when the session has no "ButtonItemsRef" entry. The save checks for
    ' that before using it.
    Return CType(Me.Frame.WizardSession("ButtonItemsRef"), Dictionary(Of Guid, Cyvofen.MELVAVEL.DataObjects.Button))
End Get
Set(ByVal value As Dictionary(Of Guid, Cyvofen.MELVAVEL.DataObjects.Button))
    Me.Frame.WizardSession("ButtonItemsRef") = value
End Set
End Property

''' <summary>
''' If the wizard is in a single or multi-record change mode.
''' </summary>
Public Property WizardMode() As WizardUtilities.WizardMode
Get
    Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
End Get
Set(ByVal value As WizardUtilities.WizardMode)
    Me.Frame.WizardSession("WizardMode") = value
End Set
End Property

''' <summary>
''' If in multi-record change mode, the list of buttons being changed.
''' </summary>
Public ReadOnly Property Buttons() As Dictionary(Of Guid, Cyvofen.MELVAVEL.DataObjects.Button)
Get
    Return CType(Me.Frame.WizardSession("ButtonsRef"), Dictionary(Of Guid, Cyvofen.MELVAVEL.DataObjects.Button))
End Get
End Property

Public ReadOnly Property ButtonProperties() As Cyvofen.MELVAVEL.DataObjects.ButtonProperties
Get
    Return Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ButtonProperties)("ButtonPropertiesRef")
End Get
End Property

''' <summary>
''' When in multi-record change mode, identifies if we are changing modifiers or tax groups
''' </summary>
Public Property SalesChangeType() As WizardUtilities.SalesMultipleRecordChangeType
Get
    Return Me.Frame.GetSession(Of WizardUtilities.SalesMultipleRecordChangeType)("SalesMultipleRecordChangeType")
End Get
Set(ByVal value As WizardUtilities.SalesMultipleRecordChangeType)
    Me.Frame.WizardSession("SalesMultipleRecordChangeType") = value
End Set
End Property
#End Region

#Region " Control Events "
Private Sub ButtonSaveExit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
Me.Dock = DockStyle.Fill

'Populate the screen button grid view
If Not Me.Button Is Nothing Then
    ' The grid is cleared so that refilling never duplicates rows.
    dgvScreenButtons.Rows.Clear()

    'If the Base Button is in any Master Screens populate the rows with the information for 
    'Each Master Screen Button. 
    For Each scrButton As Cyvofen.MELVAVEL.DataObjects.ScreenButton In Me.Button.MasterScreenButtons
        ' Master rows use "Master" as the tier text and "False" for Tiered. All rows start
        ' checked, so saving updates every listed screen button unless the user unchecks
        ' it.
        dgvScreenButtons.Rows.Add(New String() {"True", Me.Concept.Screen(scrButton.ScreenID).Name, "Master", scrButton.Name.ToString, scrButton.ID.ToString, "False"})
    Next


    'If the Base Button is in any Tiered Screens populate the rows with the information for 
    'Each Tiered Screen Button. 
    For Each scrButton As Cyvofen.MELVAVEL.DataObjects.ScreenButton In Me.Button.TieredScreenButtons
        ' A tiered screen button appears only when both its screen and its tier are found
        ' in the concept. Rows skipped here are never offered, so they are never updated
        ' on save.
        If Not Me.Concept.Screen(scrButton.ScreenID) Is Nothing AndAlso Not Me.Concept.Screen(scrButton.ScreenID).ScreenTierGroup.ScreenTiers(scrButton.ScreenTierID) Is Nothing Then
            dgvScreenButtons.Rows.Add(New String() {"True", Me.Concept.Screen(scrButton.ScreenID).Name, Me.Concept.Screen(scrButton.ScreenID).ScreenTierGroup.ScreenTiers(scrButton.ScreenTierID).Name, scrButton.Name.ToString, scrButton.ID.ToString, "True"})
        End If
    Next
    ' Column 1 is the screen name.
    dgvScreenButtons.Sort(dgvScreenButtons.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
    If (dgvScreenButtons.Rows.Count > 0) Then

        ' This only clears the row highlight left by Rows.Add. The "Selected" check-box
        ' column is separate, and every row starts checked.
        For i As Integer = 0 To dgvScreenButtons.Rows.Count - 1
            dgvScreenButtons.Rows(i).Selected = False
        Next

    Else
        ' With no screen buttons there is nothing to choose, so the grid and its controls
        ' are hidden.
        dgvScreenButtons.Visible = False
        lblScrButtonMessage.Visible = False
        cmdAll.Visible = False
        cmdNone.Visible = False

    End If

Else
    dgvScreenButtons.Visible = False
    lblScrButtonMessage.Visible = False
    cmdAll.Visible = False
    cmdNone.Visible = False


End If

End Sub

Private Sub ButtonSaveExit_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
' Cursor.Current reverts on the next message-loop pass, so the wait cursor covers only the
' synchronous work below.
System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

Me.SetPropertiesFromResources()

System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
End Sub

Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
' Me.Cursor stays set until it is reset below. It applies only over this page.
Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
' In multi-record mode Me.Button is the template. Every button in Buttons is saved on each
' pass, whatever the change type. A modifiers change saves it twice.
If Me.WizardMode = WizardUtilities.WizardMode.WizardMultiRecordChange Then
    'We are just continuing to change the items we had changed previously by just saving them and not asking questions
    For Each _button As Cyvofen.MELVAVEL.DataObjects.Button In Me.Buttons.Values
        ' For modifiers, the cleared list is saved before the base button's modifiers are
        ' added back. Each added modifier is a new Modifier object built from the base
        ' one, so the buttons never share a Modifier instance.
        If Me.SalesChangeType = WizardUtilities.SalesMultipleRecordChangeType.Modifiers Then
            'Set the modifiers
            _button.Modifiers.Clear(True)
            _button.Save(True)

            For Each modifier As Cyvofen.MELVAVEL.DataObjects.Modifier In Me.Button.Modifiers
                _button.Modifiers.Add(New Cyvofen.MELVAVEL.DataObjects.Modifier(modifier))
            Next
            _button.Properties.HideAutoModifierPopUp = Me.Button.Properties.HideAutoModifierPopUp
            _button.Properties.HideMaySelectPopUp = Me.Button.Properties.HideMaySelectPopUp
        End If
        ' NotProcessModifierFlag is set for project and advanced-option changes but not
        ' for modifier changes.
        If Me.SalesChangeType = WizardUtilities.SalesMultipleRecordChangeType.Project Then
            'Set the project on the multiple buttons
            _button.Project = Me.Button.Project
            _button.NotProcessModifierFlag = True
        End If
        If Me.SalesChangeType = WizardUtilities.SalesMultipleRecordChangeType.AdvancedOptions Then
            ' Advanced options come from the ButtonProperties session object, not from
            ' Me.Button.Properties.
            _button.Properties.ExcludeFromServiceCharge = Me.ButtonProperties.ExcludeFromServiceCharge
            _button.Properties.ExcludeFromServiceCharge2 = Me.ButtonProperties.ExcludeFromServiceCharge2
            _button.Properties.ExcludeFromGratuity = Me.ButtonProperties.ExcludeFromGratuity
            _button.Properties.CoversFromItemPrice = Me.ButtonProperties.CoversFromItemPrice
            _button.Properties.NumberCustomers = Me.ButtonProperties.NumberCustomers
            _button.Properties.Covers = Me.ButtonProperties.Covers
            _button.Properties.ExcludeGuestCheckPrint = Me.ButtonProperties.ExcludeGuestCheckPrint
            _button.Properties.PrintScaleLabel = Me.ButtonProperties.PrintScaleLabel
            _button.Properties.RequiresSeatNumber = Me.ButtonProperties.RequiresSeatNumber
            _button.Properties.ExcludeCoupons = Me.ButtonProperties.ExcludeCoupons
            _button.Properties.HasReorder = Me.ButtonProperties.HasReorder
            _button.Properties.RequiresManager = Me.ButtonProperties.RequiresManager
            _button.Properties.HasSpecialTaxes = Me.ButtonProperties.HasSpecialTaxes
            _button.NotProcessModifierFlag = True
        End If

        _button.Save(True)
    Next
ElseIf Not Me.ScreenButton Is Nothing AndAlso Not Me.ScreenButton.Button Is Nothing AndAlso Not Me.Frame.WizardSession("SelectButtonItemMode") Is Nothing AndAlso Me.Frame.WizardSession("SelectButtonItemMode") = True AndAlso Me.ScreenButton.ID <> Guid.Empty Then
    '' we are in the 'Select Item' flow of the wizard and Have a base Button so we want the base button to be updated
    Me.ScreenButton.Button.Save(False)
ElseIf Me.ScreenButton Is Nothing AndAlso Not Me.Button Is Nothing AndAlso Not Me.Frame.WizardSession("SelectButtonItemMode") Is Nothing AndAlso Me.Frame.WizardSession("SelectButtonItemMode") = True AndAlso Me.Button.ID <> Guid.Empty Then
    '' We are in the 'Select Item' flow of the Wizard and have a base Button So we want to update the base button.
    Me.Button.Save(False)
Else
    ' This is reached when neither 'Select Item' branch applies. With a ScreenButton in
    ' session, only that screen button is saved, and the grid selection is ignored.
    If Not Me.ScreenButton Is Nothing Then
        Me.ScreenButton.Save(True)
    Else
        ' A non-empty ButtonItemList means the button has item variants. Those variants
        ' replace the plain save of the base button and the screen-button updates below.
        If Not Me.ButtonItemList Is Nothing AndAlso Me.ButtonItemList.Count > 0 Then
            'We are updating an item with other variations of the item
            For Each itemButton As Cyvofen.MELVAVEL.DataObjects.Button In Me.ButtonItemList.Values
                'We deliberately did not set these flags before as one item determines the pricing of all other varieties. We will reload from DB for others
                'Now lets add the values changed via this wizard run
                Dim newButton As New Cyvofen.MELVAVEL.DataObjects.Button(Me.Button)
                ' Each variant is rebuilt from the base button. Only the name,
                ' description, item ID, default color and language strings come from the
                ' variant. In this branch Me.Button itself is not saved; only the rebuilt
                ' variants are.
                With newButton
                    .Name = itemButton.Name
                    .Description = itemButton.Description
                    .ItemID = itemButton.ItemID
                    .Properties = New Cyvofen.MELVAVEL.DataObjects.ButtonProperties(Me.Button.Properties)
                    .Properties.DefaultColor = itemButton.Properties.DefaultColor
                    .Properties.PrepCategoryOverride = Me.Button.Properties.PrepCategoryOverride
                    .BitmapNumber = Me.Button.BitmapNumber
                    .Properties.PrepSequenceOverride = Me.Button.Properties.PrepSequenceOverride
                    ' Every language the variant holds must have both a "Name" and a
                    ' "Description" entry, or the dictionary lookup throws. Add also
                    ' throws if newButton already holds that language key.
                    For Each languageKey As Guid In itemButton.LanguageStrings.Keys
                        .LanguageStrings.Add(languageKey, New Dictionary(Of String, String))
                        .LanguageStrings(languageKey).Add("Name", itemButton.LanguageStrings(languageKey)("Name"))
                        .LanguageStrings(languageKey).Add("Description", itemButton.LanguageStrings(languageKey)("Description"))
                    Next
                    .Save(True)
                End With
            Next
        Else
            'Changing the modifiers to a generic Product so exclude all modifiers
            If Me.Button.ButtonType = Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.Item Or Me.Button.ButtonType = Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.SetModifier Then
                ' Only Item and SetModifier buttons whose RoutingOption is None lose their
                ' prep category and prep category overrides.
                If ButtonProperties.RoutingOption = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.RoutingOptions.None Then
                    ButtonProperties.PrepCategoryOverride = Nothing
                    For Each prepOverride As Cyvofen.MELVAVEL.DataObjects.ButtonPropertiesPrepCategoryOverride In Me.ButtonProperties.PrepCategoryOverride
                        prepOverride.IsUpdated = True
                    Next
                    ButtonProperties.PrepCategory = Nothing
                End If
            End If


            'Nope, just saving the button
            Me.Button.Save(True)

            Dim CheckedButtonList As New List(Of Guid)
            CheckedButtonList.Clear()
            If dgvScreenButtons.Rows.Count > 0 Then

                For Each row As DataGridViewRow In dgvScreenButtons.Rows
                    ' Cell values are the string "True" or "False" when rows are loaded,
                    ' and Booleans after a check-box edit or a Select All/None click. The
                    ' late-bound = compares both as Boolean, so the checked test works for
                    ' either kind of value.
                    If row.Cells(0).Value = True Then
                        ' The hidden ScreenButtonId column holds the screen button's Guid
                        ' as text. It is what ties a grid row back to a ScreenButton.
                        CheckedButtonList.Add(New Guid(row.Cells("ScreenButtonId").Value.ToString))
                    End If
                Next
                ' Master and tiered screen buttons get the same treatment. Only those
                ' whose ID was checked take the base button's name and properties.
                For Each scrButton As Cyvofen.MELVAVEL.DataObjects.ScreenButton In Me.Button.MasterScreenButtons
                    If CheckedButtonList.Contains(scrButton.ID) Then
                        scrButton.ButtonProperties.Load(False)
                        scrButton.Name = Me.Button.Name

                        ' The screen button keeps its own DefaultSize across the Copy.
                        ' Each screen can size the button differently while every other
                        ' property follows the base button.
                        Dim oldSize As Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes = scrButton.ButtonProperties.DefaultSize
                        scrButton.ButtonProperties.Copy(Me.Button.Properties, True)
                        scrButton.ButtonProperties.DefaultSize = oldSize

                        scrButton.Save(True)
                    End If
                Next
                'Update each checked Tiered Screen Button as well.

                For Each scrButton As Cyvofen.MELVAVEL.DataObjects.ScreenButton In Me.Button.TieredScreenButtons
                    If CheckedButtonList.Contains(scrButton.ID) Then
                        scrButton.ButtonProperties.Load(False)
                        scrButton.Name = Me.Button.Name
                        Dim oldSize As Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ButtonSizes = scrButton.ButtonProperties.DefaultSize
                        scrButton.ButtonProperties.Copy(Me.Button.Properties, True)
                        scrButton.ButtonProperties.DefaultSize = oldSize
                        scrButton.Save(True)
                    End If
                Next
            End If
        End If

        ' This runs only when no ScreenButton is in session, after either the variant save
        ' or the base save. For these function and modifier types the linked Item is saved
        ' as well.
        If Me.Button.Properties.FunctionType = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.FunctionTypes.PizzaOnly OrElse _
        Me.Button.Properties.FunctionType = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.FunctionTypes.CreditCard OrElse _
        Me.Button.Properties.FunctionType = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.FunctionTypes.CreditCheck OrElse _
        Me.Button.Properties.FunctionType = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.FunctionTypes.ScanCouponMember OrElse _
        Me.Button.Properties.FunctionType = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.FunctionTypes.GroupItemSold OrElse _
        Me.Button.Properties.FunctionType = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.FunctionTypes.GroupItemSoldPricing OrElse _
        Me.Button.Properties.ModifierFunction = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ModifierFunctions.PriceFromItem OrElse _
        Me.Button.Properties.ModifierFunction = Cyvofen.MELVAVEL.DataObjects.ButtonProperties.ModifierFunctions.PriceFromItemSoldPricing Then
            Me.Button.Item.Save(True)
        End If
    End If
End If

Me.Cursor = System.Windows.Forms.Cursors.Default

' Finish is called on every save path, after the cursor is restored.
Me.Frame.Finish()

End Sub

Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
' Nothing is saved on this path.
Me.Frame.Cancel()
End Sub

#End Region

#Region " Helper Methods "
''' <summary>
''' Gets this control's properties from the Resources
''' </summary>
Private Sub SetPropertiesFromResources()
If Not Me.Button Is Nothing Then
    Me.Title = String.Format("Set up is complete, save the changes to '{0}'?", Me.Button.Name)
    Me.HeaderTitle = String.Format("Saving '{0}'", Me.Button.Name)
Else
    ' When ButtonRef is absent, the session must hold a ScreenButtonRef. Otherwise .Name
    ' throws.
    Me.Title = String.Format("Set up is complete, save the changes to '{0}'?", Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ScreenButton)("ScreenButtonRef").Name)
    Me.HeaderTitle = String.Format("Saving '{0}'", Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.ScreenButton)("ScreenButtonRef").Name)
End If

' The icon color follows the session "ButtonType" rather than Me.Button.ButtonType.
' SetModifier and Enhancer get red, Item gets green, and every other type gets blue.
Select Case Me.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes)("ButtonType")
    Case Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.SetModifier, Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.Enhancer
        Me.cmdSave.Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Green_Check_48x48
        Me.cmdCancel.Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Red_Delete_48x48
    Case Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.Item
        Me.cmdSave.Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonGreen.Button_Green_Green_Check_48x48
        Me.cmdCancel.Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonGreen.Button_Green_Red_Delete_48x48
    Case Else
        Me.cmdSave.Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonBlue.Button_Blue_Green_Check_48x48
        Me.cmdCancel.Image = CyvoFen.MELVAVEL.Wizards.Resources.ButtonBlue.Button_Blue_Red_Delete_48x48
End Select
End Sub

Private Sub dgvScreenButtons_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvScreenButtons.CellMouseUp
' RowIndex >= 0 ignores header clicks. Committing on mouse up makes the check-box Value
' current at once, without waiting for the grid to lose focus, so the save reads the box
' the user just clicked.
If e.RowIndex >= 0 AndAlso e.ColumnIndex = Me.dgvScreenButtons.Columns("Selected").Index Then
    'Commit the edit ( This triggers a Current cell dirty state)
    Me.dgvScreenButtons.EndEdit()
    'Commit the cell changes ( that changes the checked value from false -> true ) 
    Me.dgvScreenButtons.RefreshEdit()
End If
End Sub
Private Sub cmdAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAll.Click
If Me.dgvScreenButtons.Rows.Count > 0 Then
    For Each row As DataGridViewRow In Me.dgvScreenButtons.Rows
        row.Cells(0).Value = True
    Next
End If
End Sub

Private Sub cmdNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNone.Click
If Me.dgvScreenButtons.Rows.Count > 0 Then
    For Each row As DataGridViewRow In Me.dgvScreenButtons.Rows
        row.Cells(0).Value = False
    Next
End If
End Sub


#End Region

End Class
