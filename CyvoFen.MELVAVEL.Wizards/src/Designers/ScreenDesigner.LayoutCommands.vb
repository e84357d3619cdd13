' Ribbon and start-menu commands for the screen designer form, which edits a screen's button
' layout through the screenLayout control. Click handlers move, resize, add and delete the
' selected button, switch between four and five columns, and open wizards that pick, rename or
' regroup screens. After each edit the handlers recompute which ribbon commands apply. The
' PendingChanges flag is shared by all of these handlers: edits set it, and saving or opening
' another screen clears it. While LoadingControls is True, the handlers that check it do not set
' PendingChanges, so filling controls from code is not counted as a user edit.
Imports System.Linq
Imports CyvoFen.MELVAVEL.Wizards.SharedUtilities
Imports TorreTo.Shell.Wizard
Imports TorreTo.Shell.Utility.Forms.Dialogs
Imports TorreTo.Shell.Utility.Forms.Messaging
Imports CyvoFen.MELVAVEL.Wizards.Designers
Imports CyvoFen.MELVAVEL.Wizards.Deployment
Imports TorreTo.Shell
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Utility.Forms
Imports TorreTo.Shell.Forms
Imports TorreTo.Data
Imports TorreTo.Shell.Utility
Imports System.Collections.Generic

Namespace Designers
Partial Public Class ScreenDesigner
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Private Methods"

    ''' <summary>
    ''' Mirrors the selected button's item type onto the three tax commands so exactly one is
    ''' checked. Does nothing when no button is selected, and leaves the checks as they are for any
    ''' item type other than these three.
    ''' </summary>
    Private Sub SetUpTaxOptions()
        If POSiButton IsNot Nothing Then
            Select Case POSiButton.Button.ButtonProperties.ItemType
                Case ButtonProperties.ItemTypes.NotTaxed
                    cmdNotTaxed.Checked = True
                    cmdTaxed.Checked = False
                    cmdTaxIncluded.Checked = False
                Case ButtonProperties.ItemTypes.Taxed
                    cmdNotTaxed.Checked = False
                    cmdTaxed.Checked = True
                    cmdTaxIncluded.Checked = False
                Case ButtonProperties.ItemTypes.TaxedIncluded
                    cmdNotTaxed.Checked = False
                    cmdTaxed.Checked = False
                    cmdTaxIncluded.Checked = True
            End Select
        End If
    End Sub


    ''' <summary>
    ''' Starts UpdatedAssociatedItems as a new empty list before the reload, so nothing collected
    ''' from an earlier load carries over. When the layout has no screen, nothing is loaded.
    ''' </summary>
    Private Sub LoadLayout()
        If screenLayout.Screen IsNot Nothing Then
            screenLayout.UpdatedAssociatedItems = New List(Of POSiButtonDesigner)
            screenLayout.LoadLayout(False)
        End If
    End Sub

    ''' <summary>
    ''' Clears PendingChanges before the save call, so the designer counts as saved even if
    ''' SaveLayout raises layout events on the way.
    ''' </summary>
    Private Sub SaveLayout()
        PendingChanges = False
        screenLayout.SaveLayout()
    End Sub

    ''' <summary>
    ''' Sets the ribbon icons by scaling the 48x48 resource images to 16x16, or to 32x32 for the
    ''' start-menu entries; the Bitmap(Image, width, height) constructor makes a resized copy. It
    ''' then lays out the ribbon for the current screen's size and type, loads the prep lists, and
    ''' copies the screen's name and description into the text boxes. Because it reads Screen, it
    ''' must run after a screen has been assigned.
    ''' </summary>
    Private Sub SetupRibbon()
        cmdAddMenuItemButton.Image = New System.Drawing.Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.Buttons.Images.Button_Green_Add_48x48, 16, 16)
        cmdAddFunctionButton.Image = New System.Drawing.Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.ButtonRed.Button_Red_Green_Add_48x48, 16, 16)
        cmdAddCouponButton.Image = New System.Drawing.Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.ButtonGreen.Button_Green_Green_Add_48x48, 16, 16)
        cmdRibbonManageTierGroup.Image = New System.Drawing.Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.Screens.Images.Screen_Multiple, 16, 16)
        ' Assigned at full size without scaling, unlike the other ribbon icons.
        cmdRibbonDailySpecial.Image = CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.data_48x48
        cmdRibbonShowQuantityButtons.Image = New System.Drawing.Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.data_48x48, 16, 16)
        cmdSaveScreenLayout.Image = New System.Drawing.Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.save_48x48_48x48, 16, 16)
        cmdOpenScreenLayout.Image = New System.Drawing.Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.folder_48x48, 16, 16)
        ' Also assigned at full size without scaling.
        cmdSaveLayout.Image = CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.save_48x48_48x48
        cmdDeleteButton.Image = New System.Drawing.Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.bt_delete_48x48, 16, 16)
        cmdDeleteButton.Text = String.Empty
        cmdStartMenuSaveCurrentScreen.Image = New System.Drawing.Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.save_48x48_48x48, 32, 32)
        cmdStartMenuPrint.Image = New System.Drawing.Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.print_48x48, 32, 32)
        cmdStartMenuOpenOtherScreen.Image = New System.Drawing.Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.folder_48x48, 32, 32)
        cmdStartMenuItemLaunchScreenWizard.Image = New System.Drawing.Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.files_48x48, 16, 16)
        cmdTaxed.Image = New System.Drawing.Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.Taxes.Images.tax_blue_right_48x48, 16, 16)
        cmdTaxIncluded.Image = New System.Drawing.Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.Taxes.Images.tax_blue_right_48x48, 16, 16)
        cmdNotTaxed.Image = New System.Drawing.Bitmap(CyvoFen.MELVAVEL.Wizards.Resources.Taxes.Images.tax_blue_right_48x48, 16, 16)
        SetupForScreenSize()
        SetupForScreenType()
        LoadPrepCategories()
        LoadPrepSequence()
        txtScreenName.ControlText = Screen.Name
        txtScreenDescription.ControlText = Screen.Description
    End Sub
#End Region

#Region "Event Handling"

    ''' <summary>
    ''' Shared by both open commands. When there are unsaved edits, the user can save first (Yes),
    ''' drop them (No) or stay in the designer (Cancel or closing the box). Only when a screen is
    ''' then chosen and the wizard returns OK is the designer reloaded with that screen.
    ''' </summary>
    Private Sub cmdStartMenuOpenOtherScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStartMenuOpenOtherScreen.Click, cmdOpenScreenLayout.Click
        If PendingChanges Then
            Select Case MsgBox("Do you want to save the changes to " & Screen.Name & "?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Exclamation, "Screen Designer")
                Case MsgBoxResult.Yes
                    ' Runs the save handler directly, then goes on to open the selection wizard.
                    cmdStartMenuSaveCurrentScreen_Click(sender, e)
                Case MsgBoxResult.Cancel
                    Exit Sub 'Don' do anything,return to the designer.
                ' The empty No branch goes on to the wizard, and the unsaved edits are lost when
                ' the new screen loads.
                Case MsgBoxResult.No
                Case Else
                    Exit Sub
            End Select
        End If
        ' The Using block disposes this wizard when it closes. This is unlike LaunchWizard, which
        ' keeps its wizard so its session can be read afterwards.
        Using wizard As New AeroWizard
            With wizard
                .Title = "Screen"
                .HeaderImage = CyvoFen.MELVAVEL.Wizards.Resources.Screens.Images.Screen
                'Starting a design from the main MELVAVEL Designer Page using the Screens button
                .Frame.WizardSession.Item("WizardMode") = WizardUtilities.WizardMode.WizardDesign
                'Add the Parent Concept to the Wizard Session
                .Frame.SetSession("ConceptRef", Concept)
                ' Opens the wizard on the screen-selection page; the mode and ConceptRef set above
                ' must already be in the session when that page starts.
                .Frame.Go(GetType(ScreenSelectScreen))
                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    ' The wizard returns the chosen screen in the session under ScreenRef; it
                    ' replaces the one being edited.
                    Screen = .Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Screen)("ScreenRef")
                    ' Reloads the tiers, then the screen, then the ribbon. SetupRibbon reads
                    ' Screen.Name and Screen.Description, so it must come after the new screen is
                    ' in place.
                    LoadScreenTiers()
                    LoadScreen()
                    SetupRibbon()
                    ' Cleared last, after all the reload steps, so the screen just opened starts
                    ' with no unsaved changes.
                    PendingChanges = False
                End If
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Handles all three save commands.
    ''' </summary>
    Private Sub cmdStartMenuSaveCurrentScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStartMenuSaveCurrentScreen.Click, cmdSaveLayout.Click, cmdSaveScreenLayout.Click
        ' Disables the form and shows the wait cursor so the user cannot change anything during
        ' the save.
        Me.Enabled = False
        Me.UseWaitCursor = True
        ' DoEvents processes pending window messages, so the disabled state and wait cursor are
        ' drawn before the save blocks the UI thread. The second call after the save flushes
        ' messages queued during it before the form is enabled again.
        System.Windows.Forms.Application.DoEvents()
        SaveLayout()
        System.Windows.Forms.Application.DoEvents()
        Me.Enabled = True
        Me.UseWaitCursor = False
    End Sub

    Private Sub cmdExitDesigner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExitDesigner.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the screen wizard on its name page for the current screen. The two values below are
    ''' copied into the wizard session by LaunchWizard.
    ''' </summary>
    Private Sub cmdStartMenuItemLaunchScreenWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStartMenuItemLaunchScreenWizard.Click
        Dim Vars As New Dictionary(Of String, Object)
        With Vars
            .Add("ScreenRef", Screen)
            .Add("NoDesign", True)
        End With
        If LaunchWizard("Screen Wizard", CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.applications_48x48, GetType(ScreenEnterName), Vars) = Windows.Forms.DialogResult.OK Then
            ' Reads the result from m_ScreenDesignerWizardObject, which LaunchWizard does not
            ' dispose, so its session is still there after the dialog closes.
            Screen = m_ScreenDesignerWizardObject.Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Screen)("ScreenRef")
            LoadScreen()
        End If
    End Sub


    ''' <summary>
    ''' Any button change reported by the layout counts as an unsaved edit, without checking
    ''' LoadingControls.
    ''' </summary>
    Private Sub screenLayout_ButtonChanged() Handles screenLayout.ButtonChanged
        PendingChanges = True
    End Sub

    Private Sub screenLayout_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles screenLayout.DragDrop
        PendingChanges = True
    End Sub

    ''' <summary>
    ''' Runs when the layout's selection changes. It sets the coupon commands for the selected
    ''' button's type and refreshes the button properties. When the selection is cleared, it updates
    ''' the screen-level commands instead. The status line of free cell counts is rebuilt in both
    ''' cases.
    ''' </summary>
    Private Sub screenLayout_ButtonSelected(ByVal button As POSiButtonDesigner) Handles screenLayout.ButtonSelected
        ' Set for the whole method so the handlers that check LoadingControls do not treat the
        ' control updates below as user edits. It is set back to False at the end.
        LoadingControls = True
        If button IsNot Nothing Then
            If button.Button.Button.ButtonType = DataObjects.Button.ButtonTypes.Coupon Then
                rtiCouponProperties.Enabled = True
                ' Each coupon type gets a fixed pattern of five flags. Any type not listed here,
                ' like any button that is not a coupon, gets all five set to False.
                Select Case button.Button.Button.Coupon.CouponType
                    Case Coupon.CouponTypes.ISN
                        SetCouponButtonStatus(False, True, True, False, False)
                    Case Coupon.CouponTypes.Dollar_Quantity_Eligible
                        SetCouponButtonStatus(False, True, True, False, True)
                    Case Coupon.CouponTypes.Dollar_Off_Select_Products_With_Combo
                        SetCouponButtonStatus(False, True, True, False, True)
                    Case Coupon.CouponTypes.Dollar_Off_Select_Products
                        SetCouponButtonStatus(False, True, True, False, True)
                    Case Coupon.CouponTypes.Qty_Limit_1_Item_w_Select_Item
                        SetCouponButtonStatus(False, True, True, False, True)
                    Case Coupon.CouponTypes.Qty_Limit_1_Item
                        SetCouponButtonStatus(False, True, True, False, False)
                    Case Coupon.CouponTypes.Qty_Limit
                        SetCouponButtonStatus(False, True, True, True, False)
                    Case Coupon.CouponTypes.Qty_Minimum_Select_Products
                        SetCouponButtonStatus(False, True, True, True, False)
                    Case Coupon.CouponTypes.Free_Item_Select_Products
                        SetCouponButtonStatus(True, True, True, False, False)
                    Case Coupon.CouponTypes.Free_Item_Select_Products_With_Combo
                        SetCouponButtonStatus(True, True, True, False, False)
                    Case Coupon.CouponTypes.Price_Limit_Select_Products
                        SetCouponButtonStatus(False, True, True, False, False)
                    Case Coupon.CouponTypes.Tiered_Discounts
                        SetCouponButtonStatus(False, True, True, False, False)
                    Case Coupon.CouponTypes.Percent_Off_Select_Products
                        SetCouponButtonStatus(False, True, True, False, False)
                    Case Else
                        SetCouponButtonStatus(False, False, False, False, False)
                End Select
            Else
                rtiCouponProperties.Enabled = False
                SetCouponButtonStatus(False, False, False, False, False)
            End If
            ' The properties are refreshed only when the selection is a different button, compared
            ' by window handle. Selecting the same button again keeps the controls as they are.
            If POSiButton Is Nothing Then
                POSiButton = button
                RefreshButtonUIProperties()
            Else
                If POSiButton.Handle <> button.Handle Then
                    POSiButton = button
                    RefreshButtonUIProperties()
                End If
            End If
        Else
            ' With nothing selected, the button-layout group is disabled and the color list shows
            ' no selection.
            POSiButton = Nothing
            rbButtonLayout.Enabled = False
            cmbPosiColor.SelectedIndex = -1
            ' A column count is offered if the screen already has it or the layout reports it can
            ' be resized to it.
            cmdRibbonFourColumn.Enabled = (screenLayout.ScreenSize = POSiScreenDesigner.ScreenSizes.FourColumn) Or screenLayout.CanResize(POSiScreenDesigner.ScreenSizes.FourColumn)
            cmdRibbonFiveColumn.Enabled = (screenLayout.ScreenSize = POSiScreenDesigner.ScreenSizes.FiveColumn) Or screenLayout.CanResize(POSiScreenDesigner.ScreenSizes.FiveColumn)
            ' Row -1 means no free single cell is left, so no button of any type can be added.
            ' Otherwise SetupForScreenType decides which add commands are enabled.
            If screenLayout.GetAvailableCell(ButtonProperties.ButtonSizes.SingleHighSingleWide).Row = -1 Then
                cmdAddCouponButton.Enabled = False
                cmdAddFunctionButton.Enabled = False
                cmdAddMenuItemButton.Enabled = False
            Else
                SetupForScreenType()
            End If
        End If
        ' Shows how many free places remain for each of the four button sizes, as counted by the
        ' layout.
        lblScreenStatus.Text = "Availble Button Space: [Single High Single Wide] - " & screenLayout.GetAvailableCellCount(ButtonProperties.ButtonSizes.SingleHighSingleWide) & _
                                                              " [Double High Single Wide] - " & screenLayout.GetAvailableCellCount(ButtonProperties.ButtonSizes.DoubleHighSingleWide) & _
                                                              " [Single High Double Wide] - " & screenLayout.GetAvailableCellCount(ButtonProperties.ButtonSizes.SingleHighDoubleWide) & _
                                                              " [Double High Double Wide] - " & screenLayout.GetAvailableCellCount(ButtonProperties.ButtonSizes.DoubleHighDoubleWide)
        LoadingControls = False
    End Sub

    ''' <summary>
    ''' The four move handlers follow the same steps: move the selected button one step, recompute
    ''' the commands for its new place, then mark an edit unless controls are being loaded. With no
    ''' selection they do nothing.
    ''' </summary>
    Private Sub cmdMoveButtonUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveButtonUp.Click
        If screenLayout.SelectedButton IsNot Nothing Then
            screenLayout.MoveButton(screenLayout.SelectedButton, POSiScreenDesigner.ExpandDirection.Up)
            showbuttonoption(screenLayout.SelectedButton)
            If LoadingControls = False Then PendingChanges = True
        End If
    End Sub

    Private Sub cmdMoveButtonDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveButtonDown.Click
        If screenLayout.SelectedButton IsNot Nothing Then
            screenLayout.MoveButton(screenLayout.SelectedButton, POSiScreenDesigner.ExpandDirection.Down)
            showbuttonoption(screenLayout.SelectedButton)
            If LoadingControls = False Then PendingChanges = True
        End If
    End Sub

    Private Sub cmdMoveButtonLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveButtonLeft.Click
        If screenLayout.SelectedButton IsNot Nothing Then
            screenLayout.MoveButton(screenLayout.SelectedButton, POSiScreenDesigner.ExpandDirection.Left)
            showbuttonoption(screenLayout.SelectedButton)
            If LoadingControls = False Then PendingChanges = True
        End If
    End Sub

    Private Sub cmdMoveButtonRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveButtonRight.Click
        If screenLayout.SelectedButton IsNot Nothing Then
            screenLayout.MoveButton(screenLayout.SelectedButton, POSiScreenDesigner.ExpandDirection.Right)
            showbuttonoption(screenLayout.SelectedButton)
            If LoadingControls = False Then PendingChanges = True
        End If
    End Sub

    ''' <summary>
    ''' Tries the next size up, then the one after that, using the numeric order of the ButtonSizes
    ''' values. If neither fits, the size does not change, but the commands are still refreshed and
    ''' the edit is still marked.
    ''' </summary>
    Private Sub cmdGrowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrowButton.Click
        If screenLayout.SelectedButton IsNot Nothing Then
            If screenLayout.CanExpand(screenLayout.SelectedButton, screenLayout.SelectedButton.ButtonSize + 1) = True Then
                screenLayout.Expand(screenLayout.SelectedButton, screenLayout.SelectedButton.ButtonSize + 1)
            ElseIf screenLayout.CanExpand(screenLayout.SelectedButton, screenLayout.SelectedButton.ButtonSize + 2) = True Then
                screenLayout.Expand(screenLayout.SelectedButton, screenLayout.SelectedButton.ButtonSize + 2)
            End If
            showbuttonoption(screenLayout.SelectedButton)
            If LoadingControls = False Then PendingChanges = True
        End If
    End Sub

    ''' <summary>
    ''' Tries one size down, then two down, in the numeric order of the ButtonSizes values, before
    ''' falling back to the last branch.
    ''' </summary>
    Private Sub cmdShrinkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShrinkButton.Click
        If screenLayout.SelectedButton IsNot Nothing Then
            If screenLayout.CanExpand(screenLayout.SelectedButton, screenLayout.SelectedButton.ButtonSize - 1) = True Then
                screenLayout.Expand(screenLayout.SelectedButton, screenLayout.SelectedButton.ButtonSize - 1)
            ElseIf screenLayout.CanExpand(screenLayout.SelectedButton, screenLayout.SelectedButton.ButtonSize - 2) = True Then
                screenLayout.Expand(screenLayout.SelectedButton, screenLayout.SelectedButton.ButtonSize - 2)
            Else
                screenLayout.Expand(screenLayout.SelectedButton, CInt(screenLayout.SelectedButton.ButtonSize = ButtonProperties.ButtonSizes.SingleHighSingleWide))
            End If
            showbuttonoption(screenLayout.SelectedButton)
            If LoadingControls = False Then PendingChanges = True
        End If
    End Sub

    ''' <summary>
    ''' Enables each move and resize command only if the layout reports that the step is possible
    ''' for this button. It also updates the column commands, because moving or resizing a button
    ''' changes whether the layout can be resized. Shrink is offered if any of the three smaller
    ''' size values fits.
    ''' </summary>
    Private Sub showbuttonoption(ByVal button As POSiButtonDesigner)
        cmdMoveButtonUp.Enabled = screenLayout.CanMove(button, POSiScreenDesigner.ExpandDirection.Up)
        cmdMoveButtonDown.Enabled = screenLayout.CanMove(button, POSiScreenDesigner.ExpandDirection.Down)
        cmdMoveButtonLeft.Enabled = screenLayout.CanMove(button, POSiScreenDesigner.ExpandDirection.Left)
        cmdMoveButtonRight.Enabled = screenLayout.CanMove(button, POSiScreenDesigner.ExpandDirection.Right)
        cmdGrowButton.Enabled = screenLayout.CanExpand(button, button.ButtonSize + 1) Or screenLayout.CanExpand(button, button.ButtonSize + 2)
        cmdShrinkButton.Enabled = screenLayout.CanExpand(button, button.ButtonSize - 1) Or screenLayout.CanExpand(button, button.ButtonSize - 2) Or screenLayout.CanExpand(button, button.ButtonSize - 3)
        cmdRibbonFourColumn.Enabled = (screenLayout.ScreenSize = POSiScreenDesigner.ScreenSizes.FourColumn) Or screenLayout.CanResize(POSiScreenDesigner.ScreenSizes.FourColumn)
        cmdRibbonFiveColumn.Enabled = (screenLayout.ScreenSize = POSiScreenDesigner.ScreenSizes.FiveColumn) Or screenLayout.CanResize(POSiScreenDesigner.ScreenSizes.FiveColumn)
    End Sub

    Private Sub cmdDeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteButton.Click
        If screenLayout.SelectedButton IsNot Nothing Then
            ' The layout's delete routine is called on the selected button itself. The designer's
            ' POSiButton reference is then cleared.
            screenLayout.SelectedButton.DeleteSelect(screenLayout.SelectedButton, e)
            POSiButton = Nothing
            If LoadingControls = False Then PendingChanges = True
        End If
    End Sub
    ''' <summary>
    ''' The three add commands all go through AddButtons and differ only in the button type passed.
    ''' </summary>
    Private Sub cmdAddMenuItemButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddMenuItemButton.Click
        AddButtons(Button.ButtonTypes.MenuItem)
    End Sub

    Private Sub cmdAddFunctionButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddFunctionButton.Click
        AddButtons(Button.ButtonTypes.Function)
    End Sub

    Private Sub cmdAddCouponButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddCouponButton.Click
        AddButtons(Button.ButtonTypes.Coupon)
    End Sub

    ''' <summary>
    ''' Toggles the check state and copies the new value straight onto the screen object, which is
    ''' written out when the layout is saved.
    ''' </summary>
    Private Sub cmdRibbonShowQuantityButtons_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRibbonShowQuantityButtons.Click
        cmdRibbonShowQuantityButtons.Checked = Not cmdRibbonShowQuantityButtons.Checked
        Screen.ShowQuantityButtons = cmdRibbonShowQuantityButtons.Checked
    End Sub

    Private Sub cmdRibbonDailySpecial_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRibbonDailySpecial.Click
        cmdRibbonDailySpecial.Checked = Not cmdRibbonDailySpecial.Checked
        Screen.IsDailySpecial = cmdRibbonDailySpecial.Checked
    End Sub

    ''' <summary>
    ''' Setting ScreenSize on the layout is what resizes the grid. The two column checks are kept
    ''' mutually exclusive.
    ''' </summary>
    Private Sub cmdRibbonFourColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRibbonFourColumn.Click
        screenLayout.ScreenSize = POSiScreenDesigner.ScreenSizes.FourColumn
        cmdRibbonFourColumn.Checked = True
        cmdRibbonFiveColumn.Checked = False
        If LoadingControls = False Then PendingChanges = True
    End Sub

    Private Sub cmdRibbonFiveColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRibbonFiveColumn.Click
        screenLayout.ScreenSize = POSiScreenDesigner.ScreenSizes.FiveColumn
        cmdRibbonFourColumn.Checked = False
        cmdRibbonFiveColumn.Checked = True
        If LoadingControls = False Then PendingChanges = True
    End Sub

    ''' <summary>
    ''' Passes a modify-mode controller holding the screen's current tier group to the tier-group
    ''' wizard. The tiers are reloaded only when the wizard returns OK.
    ''' </summary>
    Private Sub cmdRibbonManageTierGroup_Click(sender As System.Object, e As System.EventArgs) Handles cmdRibbonManageTierGroup.Click
        Dim Vars As New Dictionary(Of String, Object)
        Dim twc As ScreenTierGroupWizardController = New ScreenTierGroupWizardController(WizardUtilities.WizardMode.WizardModify, Screen.Concept)
        twc.ScreenTierGroup = Screen.ScreenTierGroup
        Vars.Add("WizardController", twc)
        If LaunchWizard("Screen Tier Group", CyvoFen.MELVAVEL.Wizards.Resources.Screens.Images.Screen_MultiData, GetType(ScreenTierGroupSelectModifyAction), Vars) = Windows.Forms.DialogResult.OK Then
            LoadScreenTiers()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the screen name and the window title in step with the text box as the user types.
    ''' </summary>
    Private Sub txtScreenName_InputTextChanged(ByVal sender As Object) Handles txtScreenName.InputTextChanged
        If Screen IsNot Nothing Then
            Screen.Name = txtScreenName.ControlText
            ' Or evaluates both sides, so ScreenTierGroup is read even when the screen itself is
            ' disabled. The title is marked disabled if either the screen or its tier group is
            ' disabled.
            If Screen.Disabled Or Screen.ScreenTierGroup.Disabled Then
                Me.Text = String.Format("Screen Designer - '{0}' (Disabled)", Screen.Name)
            Else
                Me.Text = String.Format("Screen Designer - '{0}'", Screen.Name)
            End If
        End If
        If LoadingControls = False Then PendingChanges = True
    End Sub

    ''' <summary>
    ''' Copies the description to the screen and to the start-menu info label.
    ''' </summary>
    Private Sub txtScreenDescription_InputTextChanged(ByVal sender As Object) Handles txtScreenDescription.InputTextChanged
        If Screen IsNot Nothing Then
            Screen.Description = txtScreenDescription.ControlText
            lblSelectedStartMenuItemInfo.Text = Screen.Description
        End If
        If LoadingControls = False Then PendingChanges = True
    End Sub
#End Region

#Region "Functions"
    ''' <summary>
    ''' Disposes the previous wizard before creating a new one, so only one exists at a time. The
    ''' last one stays alive after it closes, so callers can read its session. Each entry in Vars is
    ''' added to the session. ConceptRef is set after the loop, so it always holds the designer's
    ''' concept. Returns whatever ShowDialog returns.
    ''' </summary>
    Private Function LaunchWizard(ByVal Title As String, ByVal HeaderImage As Image, ByVal StartPage As Type, ByVal Vars As Dictionary(Of String, Object)) As DialogResult
        Dim rc As DialogResult = DialogResult.Cancel
        If m_ScreenDesignerWizardObject IsNot Nothing Then
            m_ScreenDesignerWizardObject.Dispose()
        End If
        m_ScreenDesignerWizardObject = New AeroWizard
        With m_ScreenDesignerWizardObject
            .Title = Title
            .HeaderImage = HeaderImage
            For Each x As String In Vars.Keys
                .Frame.WizardSession.Add(x, Vars(x))
            Next
            .Frame.SetSession("ConceptRef", Concept)
            .Frame.Go(StartPage)
            rc = .ShowDialog(Me)
        End With
        Return rc
    End Function


    'Layout calculation helper functions.
    Private Function GetRowFromSequenceNumber(ByVal SequenceNumber As Integer) As Integer
        ' Twelve rows per column, one-based sequence. For example, sequence 14 is in column 1, so
        ' the row is 14 - 12 - 1 = 1.
        Dim col As Integer = GetColumnFromSequenceNumber(SequenceNumber)
        Return SequenceNumber - (col * 12) - 1 'Zero based
    End Function
    Private Function GetColumnFromSequenceNumber(ByVal SequenceNumber As Integer) As Integer
        ' Maps sequence numbers 1 to 60 onto columns 0 to 4, twelve per column. Any other value
        ' matches no case, and the function returns Integer's default of 0.
        Select Case SequenceNumber
            Case 1 To 12
                Return 0
            Case 13 To 24
                Return 1
            Case 25 To 36
                Return 2
            Case 37 To 48
                Return 3
            Case 49 To 60
                Return 4
        End Select
    End Function
    Private Function GetSequenceNumberFromRowCol(ByVal row As Integer, ByVal col As Integer) As Integer
        ' Inverse of the two functions above. For example, row 1 and column 1 give 1 + 1 + 12 =
        ' 14.
        GetSequenceNumberFromRowCol = row + 1 + (col * 12)
    End Function

    ''' <summary>
    ''' Returns the button IDs ordered by button name. The name for each ID is copied into a
    ''' dictionary, whose Add throws if two buttons share an ID. The pairs are then sorted by name,
    ''' and the keys are read out. List.Sort is not stable, so buttons with equal names may come
    ''' back in any order.
    ''' </summary>
    Private Function GetSortedListOfButtons(ByVal ButtonsDict As Dictionary(Of Guid, Button)) As List(Of Guid)
        Dim NameIdDict As New Dictionary(Of Guid, String)
        Dim NameIdList As New List(Of KeyValuePair(Of Guid, String))
        Dim res As New List(Of Guid)
        For Each b As Button In ButtonsDict.Values
            NameIdDict.Add(b.ID, b.Name)
        Next
        For Each s As KeyValuePair(Of Guid, String) In NameIdDict
            NameIdList.Add(s)
        Next
        NameIdList.Sort(AddressOf CompareValuesForKVPOfGuidString)
        For Each x As KeyValuePair(Of Guid, String) In NameIdList
            res.Add(x.Key)
        Next
        Return res
    End Function

    Public Function CompareValuesForKVPOfGuidString(ByVal a As KeyValuePair(Of Guid, String), ByVal b As KeyValuePair(Of Guid, String)) As Integer
        ' Compares names with String.Compare, which is culture-sensitive and case-aware, and
        ' treats Nothing as less than any string.
        Return String.Compare(a.Value, b.Value)
    End Function

    Public Function CompareKeysForKVPofIntButtonSizes(ByVal a As KeyValuePair(Of Integer, ButtonProperties.ButtonSizes), ByVal b As KeyValuePair(Of Integer, ButtonProperties.ButtonSizes)) As Integer
        ' Compares the keys as two-digit strings, such as "03" and "12". This matches numeric
        ' order only for keys from 0 to 99.
        Return String.Compare(Format(a.Key, "00"), Format(b.Key, "00"))
    End Function
#End Region

End Class
End Namespace
