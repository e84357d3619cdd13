' Adds buttons to the designed screen through a wizard and keeps the ribbon's button-property
' controls in step with the selected button, POSiButton. AddButtons launches the wizard and reads
' the chosen size and buttons back from the wizard frame's session under "ButtonsSizeRef" and
' "ButtonsRef". It then places those buttons into screenLayout while free cells remain.
' RefreshButtonUIProperties loads the selected button into the controls, choosing
' SetMenuItemButtonControls or SetCouponControls by button type. The event handlers write each
' control's value back into POSiButton.Button.ButtonProperties and set PendingChanges unless
' LoadingControls is true. LoadPrepCategories and LoadPrepSequence must fill the combos before
' SetPrepCategory and SetPrepSequence can select anything in them.
Imports System.Drawing.Imaging
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Data
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports DevComponents.DotNetBar
Imports DevComponents.AdvTree

Namespace Designers

  Partial Public Class ScreenDesigner
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Screen Designer Specific Functionality and Methods"


    ''' <summary>
    ''' Add button(s) to the screen using a dialog interface.
    ''' </summary>
    ''' <param name="ButtonType">The type of button you would like to add to the screen.</param>
    ''' <remarks></remarks>
    Private Sub AddButtons(ByVal ButtonType As DataObjects.Button.ButtonTypes)

      ' Image and Text start with defaults that stay in effect for any button type other than the
      ' three cases below, and for such types no "ButtonType" key is added to Params.
      Dim Params As New Dictionary(Of String, Object)
      Dim Image As Bitmap = Resources.ButtonBlue.Button_Blue_Blue_Right_48x48
      Dim Text As String = "Add New Menu Item(s) Button Wizard"

      With Params
        ' "SelectOnly" and "WizardMode" are sent for every type. The wizard receives everything
        ' only through this dictionary.
        .Add("SelectOnly", True)
        .Add("WizardMode", WizardUtilities.WizardMode.WizardModify)
        Select Case ButtonType
          Case DataObjects.Button.ButtonTypes.Item
            .Add("ButtonType", DataObjects.Button.ButtonTypes.Item)
            Image = Resources.ButtonBlue.Button_Blue_48x48
            Text = "Add Menu Item(s) to Screen Wizard"
          Case DataObjects.Button.ButtonTypes.SpecialFunction
            .Add("ButtonType", DataObjects.Button.ButtonTypes.SpecialFunction)
            Image = Resources.ButtonRed.Button_Red_48x48
            Text = "Add Special Function(s) to Screen Wizard"
          Case DataObjects.Button.ButtonTypes.Coupon
            .Add("ButtonType", DataObjects.Button.ButtonTypes.Coupon)
            Image = Resources.Coupon.Images.Coupon_48x48
            Text = "Add Comp(s) to Screen Wizard"
        End Select
      End With

      ' Only an OK result changes the screen. The wizard leaves the chosen size and the selected
      ' buttons in the frame session, and both are read back below by key.
      If LaunchWizard(Text, Image, GetType(ButtonSelectButtons), Params) = Windows.Forms.DialogResult.OK Then
        'Add elements to screen for all the buttons that were selected.
        Dim AvailableCellCount As Integer = 0
        Dim NewButtonCount As Integer = 0
        ' Free cells are counted for the size picked in the wizard, not for each button's own
        ' size. For example, with 6 buttons selected and 4 cells free, the user is asked; on Yes
        ' the first 4 buttons in sorted order are placed and the other 2 are dropped.
        AvailableCellCount = screenLayout.GetAvailableCellCount(m_ScreenDesignerWizardObject.Frame.GetSession(Of ButtonProperties.ButtonSizes)("ButtonsSizeRef"))
        NewButtonCount = m_ScreenDesignerWizardObject.Frame.GetSession(Of Dictionary(Of Guid, DataObjects.Button))("ButtonsRef").Count
        'If zero cells available, then alert to change size and warn no others will be added
        If AvailableCellCount = 0 Then
          ' Nothing is added in this case, and PendingChanges is left as it was.
          MsgBox("There is no room on this screen for buttons of this size, please select a different button size and try again.", MsgBoxStyle.Information, "Button Size to Large")
        ElseIf NewButtonCount > AvailableCellCount Then
          'More buttons than available cells will be added for this size. Allow user to decide whether to add or not
          If MsgBox("You are trying to add " & CStr(NewButtonCount) & " buttons to a screen that has only " & CStr(AvailableCellCount) & " open button positions, some buttons will not be added. Do you want to continue?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Add " & CStr(AvailableCellCount) & " buttons to Screen?") = vbYes Then
            ' The wait cursor is set only after the user agrees, and it is reset once the loop
            ' ends.
            Me.Cursor = Cursors.WaitCursor
            ' The free-cell count is queried again before every AddButton, because each placement
            ' uses up cells. Once it reaches zero, the remaining buttons are skipped rather than
            ' passed to the layout. GetSortedListOfButtons therefore decides which buttons
            ' survive.
            For Each ButtonGUID As Guid In GetSortedListOfButtons(m_ScreenDesignerWizardObject.Frame.GetSession(Of Dictionary(Of Guid, DataObjects.Button))("ButtonsRef"))
              If screenLayout.GetAvailableCellCount(m_ScreenDesignerWizardObject.Frame.GetSession(Of ButtonProperties.ButtonSizes)("ButtonsSizeRef")) > 0 Then
                screenLayout.AddButton(m_ScreenDesignerWizardObject.Frame.GetSession(Of Dictionary(Of Guid, DataObjects.Button))("ButtonsRef")(ButtonGUID))
              End If
            Next
            ' The screen is marked dirty even if the loop placed no button.
            PendingChanges = True
            Me.Cursor = Cursors.Default
          End If
        Else
          'Add new buttons to the form.
          Me.Cursor = Cursors.WaitCursor
          ' This path uses the same per-button free-cell guard as the overflow branch, so a button
          ' is skipped instead of added once the layout reports no free cell for the chosen size.
          For Each ButtonGUID As Guid In GetSortedListOfButtons(m_ScreenDesignerWizardObject.Frame.GetSession(Of Dictionary(Of Guid, DataObjects.Button))("ButtonsRef"))
            If screenLayout.GetAvailableCellCount(m_ScreenDesignerWizardObject.Frame.GetSession(Of ButtonProperties.ButtonSizes)("ButtonsSizeRef")) > 0 Then
              screenLayout.AddButton(m_ScreenDesignerWizardObject.Frame.GetSession(Of Dictionary(Of Guid, DataObjects.Button))("ButtonsRef")(ButtonGUID))
            End If
          Next
          PendingChanges = True

          Me.Cursor = Cursors.Default
        End If
      End If

    End Sub

    ''' <summary>
    ''' Each flag enables or disables a pair of mutually exclusive toggles together, so the two
    ''' choices of one coupon rule are always both available or both unavailable.
    ''' </summary>
    Private Sub SetCouponButtonStatus(ByVal flgDiscount As Boolean, ByVal flgAllowance As Boolean, ByVal flgAccess As Boolean, ByVal flgReporting As Boolean, ByVal flgCellType12 As Boolean)
      btnLowestPriced.Enabled = flgDiscount
      btnHighestPrice.Enabled = flgDiscount
      btnMultipleUse.Enabled = flgAllowance
      btnSingleUse.Enabled = flgAllowance
      btnRegularUsersAccess.Enabled = flgAccess
      btnManagerAccess.Enabled = flgAccess
      btnReportAsDiscount.Enabled = flgReporting
      btnReportRegular.Enabled = flgReporting
      btnApplyToFirstSeparateCheck.Enabled = flgCellType12
      btnDoNotApplyToFirstSeparateCheck.Enabled = flgCellType12
    End Sub

#End Region

#Region "Button Controls"

    ''' <summary>
    ''' Index 0 is always the "&lt;None&gt;" string, and real PrepCategory objects follow it.
    ''' SetPrepCategory and cmbPrepCategory_Click depend on that offset, with index 0 meaning no
    ''' category.
    ''' </summary>
    Private Sub LoadPrepCategories()
      cmbPrepCategory.Items.Clear()
      cmbPrepCategory.Items.Add("<None>")
      cmbPrepCategory.Items.AddRange(Concept.PrepCategories.ToArray)
      cmbPrepCategory.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Same layout as the category combo: "&lt;None&gt;" at index 0, then every PrepSequence from
    ''' the concept.
    ''' </summary>
    Private Sub LoadPrepSequence()
      cmbPrepSequence.Items.Clear()
      cmbPrepSequence.Items.Add("<None>")
      cmbPrepSequence.Items.AddRange(Concept.PrepSequences.ToArray)
      cmbPrepSequence.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The "&lt;None&gt;" string is skipped by the type test, and the first PrepSequence whose ID
    ''' equals PrepSequenceID is selected. If nothing matches, the previous selection stays. On a
    ''' CentralOrderDeviceScreen the combo is always reset to "&lt;None&gt;", whatever the button
    ''' stores.
    ''' </summary>
    Private Sub SetPrepSequence()
      If POSiButton.Button.ButtonProperties.PrepSequence IsNot Nothing AndAlso Screen.ScreenType <> Screen.ScreenTypes.CentralOrderDeviceScreen Then
        For ctr As Integer = 0 To cmbPrepSequence.Items.Count - 1
          If cmbPrepSequence.Items.Item(ctr).GetType Is GetType(PrepSequence) Then
            If DirectCast(cmbPrepSequence.Items.Item(ctr), PrepSequence).ID = POSiButton.Button.ButtonProperties.PrepSequenceID Then
              cmbPrepSequence.SelectedIndex = ctr
              Exit For
            End If
          End If
        Next
      Else
        cmbPrepSequence.SelectedIndex = 0
      End If
    End Sub

    ''' <summary>
    ''' Mirrors SetPrepSequence without the screen-type exception. The presence test uses the
    ''' PrepCategory reference, while the match uses PrepCategoryID.
    ''' </summary>
    Private Sub SetPrepCategory()
      If POSiButton.Button.ButtonProperties.PrepCategory IsNot Nothing Then
        For ctr As Integer = 0 To cmbPrepCategory.Items.Count - 1
          If cmbPrepCategory.Items.Item(ctr).GetType Is GetType(PrepCategory) Then
            If DirectCast(cmbPrepCategory.Items.Item(ctr), PrepCategory).ID = POSiButton.Button.ButtonProperties.PrepCategoryID Then
              cmbPrepCategory.SelectedIndex = ctr
              Exit For
            End If
          End If
        Next
      Else
        cmbPrepCategory.SelectedIndex = 0
      End If
    End Sub

    ''' <summary>
    ''' The labels are filled only when a button is selected. Name is read through a cast to
    ''' NamedObject, while Description and Number come straight from Item.
    ''' </summary>
    Private Sub SetAssociatedItem()
      If POSiButton IsNot Nothing Then
        lblItemName.Text = String.Format("Name: {0}", DirectCast(POSiButton.Button.Button.Item, NamedObject).Name)
        lblItemDescription.Text = String.Format("Description: {0}", POSiButton.Button.Button.Item.Description)
        lblItemNumber.Text = String.Format("Number: {0}", POSiButton.Button.Button.Item.Number)
      End If
    End Sub

    ''' <summary>
    ''' POSiButton is dereferenced without a Nothing check, so this must run only while a button is
    ''' selected. It enables the button tabs, loads the type-specific controls, then recomputes
    ''' which move, resize, column and add commands are allowed.
    ''' </summary>
    Private Sub RefreshButtonUIProperties()
      rbButtonLayout.Enabled = True
      rtiButtonProperties.Enabled = True
      rtiButtonPropertiesAdvanced.Enabled = True
      SetAssociatedItem()
      ' BlankButton shares the coupon controls and SpecialFunction shares the menu-item controls.
      ' Any other type loads only its name and description.
      Select Case POSiButton.Button.Button.ButtonType
        Case DataObjects.Button.ButtonTypes.Item
          SetMenuItemButtonControls()
        Case DataObjects.Button.ButtonTypes.BlankButton, DataObjects.Button.ButtonTypes.Coupon
          SetCouponControls()
        Case DataObjects.Button.ButtonTypes.SpecialFunction
          SetMenuItemButtonControls()
        Case Else
          SetButtonName()
      End Select
      ' The color display is refreshed for every type, after the type-specific controls have been
      ' loaded.
      RefreshButtonColor()
      ' Each move command is enabled only if the layout reports that the button can shift one step
      ' in that direction.
      cmdMoveButtonUp.Enabled = screenLayout.CanMove(POSiButton, POSiScreenDesigner.ExpandDirection.Up)
      cmdMoveButtonDown.Enabled = screenLayout.CanMove(POSiButton, POSiScreenDesigner.ExpandDirection.Down)
      cmdMoveButtonLeft.Enabled = screenLayout.CanMove(POSiButton, POSiScreenDesigner.ExpandDirection.Left)
      cmdMoveButtonRight.Enabled = screenLayout.CanMove(POSiButton, POSiScreenDesigner.ExpandDirection.Right)
      ' This relies on ButtonSizes values being ordered integers. Grow is enabled if either of the
      ' next two larger sizes fits, and Shrink if any of the three smaller sizes fits. For
      ' example, for a size with value 2, Grow tests 3 and 4, and Shrink tests 1, 0 and -1.
      cmdGrowButton.Enabled = screenLayout.CanExpand(POSiButton, CType(POSiButton.ButtonSize + 1, ButtonProperties.ButtonSizes)) Or screenLayout.CanExpand(POSiButton, CType(POSiButton.ButtonSize + 2, ButtonProperties.ButtonSizes))
      cmdShrinkButton.Enabled = screenLayout.CanExpand(POSiButton, CType(POSiButton.ButtonSize - 1, ButtonProperties.ButtonSizes)) Or screenLayout.CanExpand(POSiButton, CType(POSiButton.ButtonSize - 2, ButtonProperties.ButtonSizes)) Or screenLayout.CanExpand(POSiButton, CType(POSiButton.ButtonSize - 3, ButtonProperties.ButtonSizes))

      ' The designer is told when the selected button's background color changes, through
      ' ControlBackColorChanged.
      AddHandler POSiButton.BackColorChanged, AddressOf ControlBackColorChanged

      ' A column layout is offered if it is already the current size or if the layout reports the
      ' screen can be resized to it.
      cmdRibbonFourColumn.Enabled = (screenLayout.ScreenSize = POSiScreenDesigner.ScreenSizes.FourColumn _
        Or screenLayout.CanResize(POSiScreenDesigner.ScreenSizes.FourColumn))
      ' The five-column test matches the four-column one.
      cmdRibbonFiveColumn.Enabled = (screenLayout.ScreenSize = POSiScreenDesigner.ScreenSizes.FiveColumn _
        Or screenLayout.CanResize(POSiScreenDesigner.ScreenSizes.FiveColumn))

      'Disable the add button menu items if the screen is full
      If screenLayout.GetAvailableCell(ButtonProperties.ButtonSizes.Single).Row = -1 Then
        ' A row of -1 from GetAvailableCell means no free Single-size cell, and all three add
        ' commands are then disabled. Otherwise SetupForScreenType decides their state.
        cmdAddCouponButton.Enabled = False
        cmdAddFunctionButton.Enabled = False
        cmdAddMenuItemButton.Enabled = False
      Else
        SetupForScreenType()
      End If

      'If the concept level property is set to lock down the buttons from being edited
      'Disable the items on the context menu that would allow editing
      If Concept.DisableButtonEditingFromScreenDesigner Then
        ' The context-menu entries are addressed by fixed position, so reordering the menu changes
        ' which entries get disabled here.
        POSiButton.ContextMenuStrip.Items(2).Enabled = False
        POSiButton.ContextMenuStrip.Items(4).Enabled = False
      End If

      'Show the option to exclude a button from a plu tiers's menu item list
      POSiButton.ContextMenuStrip.Items(8).Enabled = (screenLayout.ScreenTier Is Nothing)

    End Sub

    ''' <summary>
    ''' A button with a non-empty ID shows its own Name; otherwise the name of the underlying Button
    ''' is used. The description always comes from the underlying Button.
    ''' </summary>
    Private Sub SetButtonName()
      Dim ButtonName As String = ""

      If POSiButton.Button.ID <> Guid.Empty Then
        ButtonName = POSiButton.Button.Name
      Else
        ButtonName = POSiButton.Button.Button.Name
      End If
      txtButtonName.ControlText = ButtonName
      txtButtonDescription.ControlText = POSiButton.Button.Button.Description
    End Sub

    ''' <summary>
    ''' Shows the menu-item option groups and disables the coupon tab. It then loads the prep
    ''' combos, name, tax options and check boxes from ButtonProperties.
    ''' </summary>
    Private Sub SetMenuItemButtonControls()
      rbGratuity.Enabled = True
      rbGratuity.Visible = True
      rbPrintOptions.Enabled = True
      rbPrintOptions.Visible = True
      rbCustomerCoverCounts.Enabled = True
      rbCustomerCoverCounts.Visible = True
      rbMiscOptions.Enabled = True
      rbMiscOptions.Visible = True
      rbTaxOptions.Enabled = True
      rbTaxOptions.Visible = True
      rtiCouponProperties.Enabled = False
      SetPrepCategory()
      SetPrepSequence()
      SetButtonName()
      SetUpTaxOptions()

      'Button Properies
      chkIncludeInServiceCalculations.Checked = Not POSiButton.Button.ButtonProperties.ExcludeFromServiceCharge
      ' The Exclude* flags are shown inverted, so a checked box means the item is included.
      ' Setting Checked can raise the CheckedChanged handlers below, which write the same value
      ' back.
      chkIncludeInService2Calculations.Checked = Not POSiButton.Button.ButtonProperties.ExcludeFromServiceCharge2
      chkIncludeGratuityCalculations.Checked = Not POSiButton.Button.ButtonProperties.ExcludeFromGratuity
      chkSetCoverCount.Checked = POSiButton.Button.ButtonProperties.CoversFromItemPrice
      ' Setting ControlText can raise the InputTextChanged handlers, which clamp and store the
      ' value again.
      txtCustomerCount.ControlText = POSiButton.Button.ButtonProperties.NumberCustomers
      txtCoverCount.ControlText = POSiButton.Button.ButtonProperties.Covers
      chkPrintZeroDollar.Checked = Not POSiButton.Button.ButtonProperties.ExcludeGuestCheckPrint
      chkPrintScaleLabel.Checked = POSiButton.Button.ButtonProperties.PrintScaleLabel
      chkSeatNumber.Checked = POSiButton.Button.ButtonProperties.RequiresSeatNumber
      chkCoupons.Checked = Not POSiButton.Button.ButtonProperties.ExcludeCoupons
      chkTitleOnly.Checked = POSiButton.Button.ButtonProperties.HasReorder
      chkManagers.Checked = POSiButton.Button.ButtonProperties.RequiresManager
      chkApplyTaxes.Checked = POSiButton.Button.ButtonProperties.HasSpecialTaxes

    End Sub

    ''' <summary>
    ''' The wizard gets the underlying Button by reference and picks its item. On OK, the labels are
    ''' refreshed and the button is recorded once in UpdatedAssociatedItems; the Contains test keeps
    ''' it from being added twice.
    ''' </summary>
    Private Sub cmdAssociateItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
      Dim Params As New Dictionary(Of String, Object)
      With Params
        .Add("ButtonRef", POSiButton.Button.Button)
        .Add("WizardMode", WizardUtilities.WizardMode.WizardModify)
        .Add("SelectButtonItemMode", True)
        .Add("SelectButtonItemNextPage", GetType(ButtonSaveExit))
      End With
      If LaunchWizard("Select Item", Resources.Items.Images.barcode_24, GetType(ScreenSelectItem), Params) = Windows.Forms.DialogResult.OK Then
        SetAssociatedItem()
        'Add to the associated items collection for later updates
        If Not screenLayout.UpdatedAssociatedItems.Contains(POSiButton) Then screenLayout.UpdatedAssociatedItems.Add(POSiButton)
        ' PendingChanges is set even while LoadingControls is true, unlike the property handlers.
        PendingChanges = True
      End If
    End Sub
    ''' <summary>
    ''' Click is also raised when SetPrepSequence sets the selection, so the entry shown is written
    ''' back to the button. Index 0 is "&lt;None&gt;", which clears
    ''' both the ID and the PrepSequence reference. A real selection sets only the ID.
    ''' </summary>
    Private Sub cmbPrepSequence_Click(sender As Object, e As System.EventArgs) Handles cmbPrepSequence.Click
      If POSiButton IsNot Nothing Then
        If cmbPrepSequence.SelectedIndex > 0 Then
          POSiButton.Button.ButtonProperties.PrepSequenceID = CType(cmbPrepSequence.SelectedItem, DataObjects.PrepSequence).ID
        Else
          POSiButton.Button.ButtonProperties.PrepSequenceID = Guid.Empty
          POSiButton.Button.ButtonProperties.PrepSequence = Nothing
        End If
        If Not LoadingControls Then
          PendingChanges = True
        End If
      End If
    End Sub

    ''' <summary>
    ''' Same rules as cmbPrepSequence_Click: index 0 clears both the ID and the reference, while a
    ''' real selection sets only the ID.
    ''' </summary>
    Private Sub cmbPrepCategory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPrepCategory.Click
      If POSiButton IsNot Nothing Then
        If cmbPrepCategory.SelectedIndex > 0 Then
          POSiButton.Button.ButtonProperties.PrepCategoryID = CType(cmbPrepCategory.SelectedItem, DataObjects.PrepCategory).ID
        Else
          POSiButton.Button.ButtonProperties.PrepCategoryID = Guid.Empty
          POSiButton.Button.ButtonProperties.PrepCategory = Nothing
        End If
        If Not LoadingControls Then
          PendingChanges = True
        End If
      End If
    End Sub

    ''' <summary>
    ''' The box shows inclusion and the stored flag is exclusion, so the value is inverted on write.
    ''' </summary>
    Private Sub chkIncludeGratuityCalculations_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkIncludeGratuityCalculations.CheckedChanged
      If POSiButton IsNot Nothing Then
        POSiButton.Button.ButtonProperties.ExcludeFromGratuity = Not chkIncludeGratuityCalculations.Checked
        If Not LoadingControls Then
          PendingChanges = True
        End If
      End If
    End Sub

    ''' <summary>
    ''' There is no Nothing guard here, so POSiButton must be set whenever this event fires.
    ''' </summary>
    Private Sub chkIncludeInServiceCalculations_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkIncludeInServiceCalculations.CheckedChanged
      POSiButton.Button.ButtonProperties.ExcludeFromServiceCharge = Not chkIncludeInServiceCalculations.Checked
      If Not LoadingControls Then
        PendingChanges = True
      End If
    End Sub

    ''' <summary>
    ''' Same inversion and precondition as the first service-charge handler.
    ''' </summary>
    Private Sub chkIncludeInService2Calculations_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkIncludeInService2Calculations.CheckedChanged
      POSiButton.Button.ButtonProperties.ExcludeFromServiceCharge2 = Not chkIncludeInService2Calculations.Checked
      If Not LoadingControls Then
        PendingChanges = True
      End If
    End Sub

    ''' <summary>
    ''' Stored directly, without inversion.
    ''' </summary>
    Private Sub chkSetCoverCount_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkSetCoverCount.CheckedChanged
      If POSiButton IsNot Nothing Then
        POSiButton.Button.ButtonProperties.CoversFromItemPrice = chkSetCoverCount.Checked
        If Not LoadingControls Then
          PendingChanges = True
        End If
      End If
    End Sub

    ''' <summary>
    ''' Clamps the customer count to 0 through 10 and rewrites the box when clamped. For example,
    ''' "15" stores 10, "-3" stores 0, and "abc" stores 0. Rewriting ControlText can raise this
    ''' handler again, and that pass finds an in-range value.
    ''' </summary>
    Private Sub txtCustomerCount_InputTextChanged(ByVal sender As System.Object) Handles txtCustomerCount.InputTextChanged
      If POSiButton IsNot Nothing Then
        Dim OldValue As Object = POSiButton.Button.ButtonProperties.NumberCustomers
        Dim NewValue As Integer = 0
        If Int32.TryParse(txtCustomerCount.ControlText, NewValue) Then
          ' The text is parsed again for each comparison, although TryParse has already placed the
          ' same value in NewValue.
          If Int32.Parse(txtCustomerCount.ControlText) >= 0 Then
            If Int32.Parse(txtCustomerCount.ControlText) <= 10 Then
              POSiButton.Button.ButtonProperties.NumberCustomers = Int32.Parse(txtCustomerCount.ControlText)
            Else
              POSiButton.Button.ButtonProperties.NumberCustomers = 10
              txtCustomerCount.ControlText = 10
            End If
          Else
            POSiButton.Button.ButtonProperties.NumberCustomers = 0
            txtCustomerCount.ControlText = 0
          End If
        Else
          POSiButton.Button.ButtonProperties.NumberCustomers = 0
          txtCustomerCount.ControlText = 0
        End If
        ' OldValue was captured before clamping. Input that clamps back to the stored value does
        ' not mark the screen as changed.
        If OldValue <> POSiButton.Button.ButtonProperties.NumberCustomers Then
          If Not LoadingControls Then
            PendingChanges = True
          End If
        End If
      End If
    End Sub

    ''' <summary>
    ''' The allowed range depends on Concept.ExportCoversPre64x: -9.9 to 12.5 when it is set,
    ''' otherwise -10 to 10. Text that is not a number stores 0. For example, "13" stores 12.5 in
    ''' the first mode and 10 in the second.
    ''' </summary>
    Private Sub txtCoverCount_InputTextChanged(ByVal sender As System.Object) Handles txtCoverCount.InputTextChanged
      If POSiButton IsNot Nothing Then
        Dim OldValue As Object = POSiButton.Button.ButtonProperties.Covers
        Dim NewValue As Decimal = 0
        If Decimal.TryParse(txtCoverCount.ControlText, NewValue) Then
          If Concept.ExportCoversPre64x Then
            ' The bounds are checked on a Double conversion of the parsed Decimal, but the stored
            ' value is the Decimal itself.
            If CType(Decimal.Parse(txtCoverCount.ControlText), Double) >= -9.9 Then
              If CType(Decimal.Parse(txtCoverCount.ControlText), Double) <= 12.5 Then
                POSiButton.Button.ButtonProperties.Covers = Decimal.Parse(txtCoverCount.ControlText)
              Else
                ' Decimal(125, 0, 0, False, 1) is 125 scaled by one decimal place, which is 12.5.
                ' Below, Decimal(99, 0, 0, True, 1) is -9.9.
                POSiButton.Button.ButtonProperties.Covers = New Decimal(125, 0, 0, False, 1)
                txtCoverCount.ControlText = 12.5
              End If
            Else
              POSiButton.Button.ButtonProperties.Covers = New Decimal(99, 0, 0, True, 1)
              txtCoverCount.ControlText = -9.9
            End If
          Else
            If CType(Decimal.Parse(txtCoverCount.ControlText), Double) >= -10 Then
              If CType(Decimal.Parse(txtCoverCount.ControlText), Double) <= 10 Then
                POSiButton.Button.ButtonProperties.Covers = Decimal.Parse(txtCoverCount.ControlText)
              Else
                POSiButton.Button.ButtonProperties.Covers = New Decimal(10)
                txtCoverCount.ControlText = 10
              End If
            Else
              POSiButton.Button.ButtonProperties.Covers = New Decimal(-10)
              txtCoverCount.ControlText = -10
            End If
          End If
        Else
          POSiButton.Button.ButtonProperties.Covers = 0
          txtCoverCount.ControlText = 0
        End If
        ' As with the customer count, input that clamps back to the stored value does not mark the
        ' screen dirty.
        If OldValue <> POSiButton.Button.ButtonProperties.Covers Then
          If Not LoadingControls Then
            PendingChanges = True
          End If
        End If
      End If
    End Sub

    ''' <summary>
    ''' A checked box means the item prints, so ExcludeGuestCheckPrint stores the inverse.
    ''' </summary>
    Private Sub chkPrintZeroDollar_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkPrintZeroDollar.CheckedChanged
      If POSiButton IsNot Nothing Then
        POSiButton.Button.ButtonProperties.ExcludeGuestCheckPrint = Not chkPrintZeroDollar.Checked
        If Not LoadingControls Then
          PendingChanges = True
        End If
      End If
    End Sub

    Private Sub chkPrintScaleLabel_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkPrintScaleLabel.CheckedChanged
      If POSiButton IsNot Nothing Then
        POSiButton.Button.ButtonProperties.PrintScaleLabel = chkPrintScaleLabel.Checked
        If Not LoadingControls Then
          PendingChanges = True
        End If
      End If
    End Sub

    Private Sub chkSeatNumber_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkSeatNumber.CheckedChanged
      If POSiButton IsNot Nothing Then
        POSiButton.Button.ButtonProperties.RequiresSeatNumber = chkSeatNumber.Checked
        If Not LoadingControls Then
          PendingChanges = True
        End If
      End If
    End Sub

    ''' <summary>
    ''' Checked means coupons are allowed on the item, so ExcludeCoupons stores the inverse.
    ''' </summary>
    Private Sub chkCoupons_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkCoupons.CheckedChanged
      If POSiButton IsNot Nothing Then
        POSiButton.Button.ButtonProperties.ExcludeCoupons = Not chkCoupons.Checked
        If Not LoadingControls Then
          PendingChanges = True
        End If
      End If
    End Sub

    ''' <summary>
    ''' The box's checked state is stored directly as HasReorder.
    ''' </summary>
    Private Sub chkTitleOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkTitleOnly.CheckedChanged
      If POSiButton IsNot Nothing Then
        POSiButton.Button.ButtonProperties.HasReorder = chkTitleOnly.Checked
        If Not LoadingControls Then
          PendingChanges = True
        End If
      End If
    End Sub

    Private Sub chkManagers_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkManagers.CheckedChanged
      If POSiButton IsNot Nothing Then
        POSiButton.Button.ButtonProperties.RequiresManager = chkManagers.Checked
        If Not LoadingControls Then
          PendingChanges = True
        End If
      End If
    End Sub

    Private Sub chkApplyTaxes_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chkApplyTaxes.CheckedChanged
      If POSiButton IsNot Nothing Then
        POSiButton.Button.ButtonProperties.HasSpecialTaxes = chkApplyTaxes.Checked
        If Not LoadingControls Then
          PendingChanges = True
        End If
      End If
    End Sub

    ''' <summary>
    ''' Both the data Name and the designer control's Text follow the box, so the button caption
    ''' updates as the user types.
    ''' </summary>
    Private Sub txtButtonName_InputTextChanged(ByVal sender As System.Object) Handles txtButtonName.InputTextChanged
      If POSiButton IsNot Nothing Then
        POSiButton.Button.Name = txtButtonName.ControlText
        POSiButton.Text = txtButtonName.ControlText
        If Not LoadingControls Then
          PendingChanges = True
        End If
      End If
    End Sub

    ''' <summary>
    ''' The three tax commands behave as a radio group. Each one sets ItemType, checks itself and
    ''' clears the other two.
    ''' </summary>
    Private Sub cmdTaxed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTaxed.Click
      If POSiButton IsNot Nothing Then
        POSiButton.Button.ButtonProperties.ItemType = ButtonProperties.ItemTypes.Taxed
        cmdTaxed.Checked = True
        cmdTaxIncluded.Checked = False
        cmdNotTaxed.Checked = False
        If Not LoadingControls Then
          PendingChanges = True
        End If
      End If
    End Sub

    ''' <summary>
    ''' Same pattern as cmdTaxed_Click for the tax-included type.
    ''' </summary>
    Private Sub cmdTaxIncluded_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTaxIncluded.Click
      If POSiButton IsNot Nothing Then
        POSiButton.Button.ButtonProperties.ItemType = ButtonProperties.ItemTypes.TaxInc
        cmdTaxed.Checked = False
        cmdTaxIncluded.Checked = True
        cmdNotTaxed.Checked = False
        If Not LoadingControls Then
          PendingChanges = True
        End If
      End If
    End Sub

    ''' <summary>
    ''' Same pattern for the not-taxed type.
    ''' </summary>
    Private Sub cmdNotTaxed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNotTaxed.Click
      If POSiButton IsNot Nothing Then
        POSiButton.Button.ButtonProperties.ItemType = ButtonProperties.ItemTypes.NotTaxed
        cmdTaxed.Checked = False
        cmdTaxIncluded.Checked = False
        cmdNotTaxed.Checked = True
        If Not LoadingControls Then
          PendingChanges = True
        End If
      End If
    End Sub

    ''' <summary>
    ''' Loads the name and prep combos as for menu items, hides the menu-item option groups, and
    ''' enables the coupon tab. Each coupon rule is then shown as a pair of toggles with exactly one
    ''' checked.
    ''' </summary>
    Private Sub SetCouponControls()
      If POSiButton IsNot Nothing Then


        SetButtonName()
        SetPrepCategory()
        SetPrepSequence()
        'Set ribbon bar items to show the appropriate tabs for coupons
        rbGratuity.Enabled = False
        rbGratuity.Visible = False
        rbPrintOptions.Enabled = False
        rbPrintOptions.Visible = False
        rbCustomerCoverCounts.Enabled = False
        rbCustomerCoverCounts.Visible = False
        rbMiscOptions.Enabled = False
        rbMiscOptions.Visible = False
        rbTaxOptions.Enabled = False
        rbTaxOptions.Visible = False
        rtiCouponProperties.Enabled = True

        'Coupon Properties
        'Regular Users / Access / Managers
        If POSiButton.Button.ButtonProperties.RequiresManager Then
          ' Access level comes from ButtonProperties.RequiresManager, not from the Coupon object.
          btnRegularUsersAccess.Checked = False
          btnManagerAccess.Checked = True
        Else
          btnRegularUsersAccess.Checked = True
          btnManagerAccess.Checked = False
        End If

        'Comp Option Business Rule Group (Lowest Price / Highest Price)
        If POSiButton.Button.Button.Coupon.CompOption = DataObjects.Coupon.CouponOptions.Lower Then
          ' Any CompOption other than Lower is shown as Highest Price.
          btnLowestPriced.Checked = True
          btnHighestPrice.Checked = False
        Else
          btnLowestPriced.Checked = False
          btnHighestPrice.Checked = True
        End If

        'Allowances Business Rule Group
        If POSiButton.Button.Button.Coupon.OnePerCheck Then
          ' OnePerCheck maps to Single Use; any other value shows Multiple Use.
          btnMultipleUse.Checked = False
          btnSingleUse.Checked = True
        Else
          btnMultipleUse.Checked = True
          btnSingleUse.Checked = False
        End If

        'Reporting Options
        If POSiButton.Button.Button.Coupon.ReportAsDiscount Then
          ' Only these two states exist, so the Regular toggle is exactly the inverse of
          ' ReportAsDiscount.
          btnReportAsDiscount.Checked = True
          btnReportRegular.Checked = False
        Else
          btnReportAsDiscount.Checked = False
          btnReportRegular.Checked = True
        End If

        'Apply to CellType 12 /First Separate Check
        If POSiButton.Button.Button.Coupon.ExcludeFromCheck Then
          ' ExcludeFromCheck being true checks the "Apply to First Separate Check" toggle, and
          ' being false checks the "Do Not Apply" toggle.
          btnApplyToFirstSeparateCheck.Checked = True
          btnDoNotApplyToFirstSeparateCheck.Checked = False
        Else
          btnApplyToFirstSeparateCheck.Checked = False
          btnDoNotApplyToFirstSeparateCheck.Checked = True
        End If
      End If
    End Sub
#End Region


  End Class

End Namespace
