' Shows the menu page of an item wizard. From here the user can edit the item's settings, tags or
' prices, turn the item on or off, or relink its buttons to another item. Each time the page is
' entered, it reads the item and concept from the wizard session under "ItemRef" and "ConceptRef".
' It then enables, hides or relabels the command links based on the item's buttons, the concept's
' coupons and tag types, and whether the screen designer opened the wizard. Most commands set
' session flags and then call Frame.Go so the target page can read them. Unlinking instead runs a
' nested wizard in link-change mode and saves each button with the chosen item.
#Region " IMPORTS "
Imports Cyvofen.MELVAVEL.DataObjects
Imports TorreTo.Shell.Wizard
#End Region
<System.ComponentModel.ToolboxItem(False)> _
Public Class ItemSelectModifyAction
    Inherits SegoeUIWizardPage


#Region " PROPERTIES "

    ''' <summary>
    ''' Read from the session under "ItemRef" on every access, so it always reflects what the
    ''' session holds at that moment rather than a cached copy.
    ''' </summary>
    Private ReadOnly Property Item() As Cyvofen.MELVAVEL.DataObjects.Item
        Get
            Return Me.Frame.GetSession(Of Item)("ItemRef")
        End Get
    End Property

    Private ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property CalledFromScreenDesigner() As Boolean
        Get
            Return Me.Frame.WizardSession.Item("CalledFromScreenDesigner")
        End Get
    End Property

#End Region

#Region " EVENTS "

    Private Sub ItemSelectModifyAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ItemSelectModifyAction_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' This runs on every entry so the links match the item's current state. It must come
        ' before the screen-designer check because it enables unlinking whenever the item has
        ' buttons, and that check has to override it.
        Me.SetPropertiesFromResources()
        ' The Manage prices should only be shown if the item isn't linked to a coupon or a button.
        Me.cmdManagePrices.Enabled = Not (Me.AssociatedCouponExists Or Me.AssociatedButtonExists)

        ' When the screen designer opened the wizard, unlinking stays disabled no matter how many
        ' buttons the item has.
        If CalledFromScreenDesigner Then
            cmdUnlinkItemFromButtons.Enabled = False
        End If

    End Sub

    Private Sub cmdManageSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManageSettings.Click
        ' Set to False because the prices command sets it to True, so an earlier price visit in
        ' the same session does not carry over into this path.
        Frame.WizardSession.Item("PricesOnly") = False
        Frame.Go(GetType(ItemEnterName))
    End Sub

    Private Sub cmdManageItemTags_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManageItemTags.Click
        Frame.WizardSession.Item("AssignItemTagsOnly") = True
        Frame.Go(GetType(ItemSelectItemTags))
    End Sub

    Private Sub cmdManagePrices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManagePrices.Click
        ' Both flags are written before navigating so the target page can read them. The price
        ' type then picks the page. A price type not listed here leaves the wizard on this page.
        Me.Frame.WizardSession.Item("PricesOnly") = True
        Me.Frame.WizardSession.Item("ChangePriceType") = False
        Select Case Me.Item.PriceType
            Case Item.PriceTypes.TierLevelPrices
                Me.Frame.Go(GetType(ItemEnterPriceTierPrices))
            Case Item.PriceTypes.TieredPrices
                Me.Frame.Go(GetType(ItemEnterPriceTieredSingleLevel))
            Case Item.PriceTypes.LeveledPrices
                Me.Frame.Go(GetType(ItemEnterPriceLeveledSingleTier))
            Case Item.PriceTypes.SinglePrice
                Me.Frame.Go(GetType(ItemEnterPriceSinglePrice))
            Case Item.PriceTypes.LocallyManaged
                Me.Frame.Go(GetType(ItemEnterPriceLocallyManaged))
        End Select
    End Sub

    ''' <summary>
    ''' Asks for confirmation twice before reassigning each of the item's buttons. The first prompt
    ''' lists every screen placement of the buttons. The second names the replacement item chosen in
    ''' a nested wizard.
    ''' </summary>
    Private Sub cmdUnlinkItemFromButtons_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdUnlinkItemFromButtons.Click
        ' Are you sure you want to unlink this item from any buttons that are using it?
        Dim sb As New System.Text.StringBuilder
        sb.AppendLine("This item is linked to the following buttons:")
        sb.AppendLine("")
        For Each btn As Button In Item.Buttons
            sb.AppendLine("Button: " & btn.Name)
            For Each scrButton As ScreenButton In btn.MasterScreenButtons
                ' The button's ScreenID indexes Concept.Screen to turn the stored ID into a screen
                ' name.
                sb.AppendLine("    Screen: " & Concept.Screen(scrButton.ScreenID).Name & ", Button: " & scrButton.Name.ToString)
            Next
            For Each scrButton As ScreenButton In btn.TieredScreenButtons
                ' Tiered placements also look up the tier name, indexing the screen's tier group
                ' by ScreenTierID.
                sb.AppendLine("    Screen: " & Concept.Screen(scrButton.ScreenID).Name & ", Tier: " & Concept.Screen(scrButton.ScreenID).ScreenTierGroup.ScreenTiers(scrButton.ScreenTierID).Name & ", Button: " & scrButton.Name.ToString)
            Next
            sb.AppendLine("")
        Next
        sb.AppendLine("Are you sure you want to unlink this item from these buttons and link them to a different item?")
        Dim result As MsgBoxResult = MsgBox(sb.ToString, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Are you sure?")
        If result = MsgBoxResult.Yes Then
            ' Get the item to link to the buttons instead.
            Dim dResult As DialogResult = Windows.Forms.DialogResult.Cancel
            Dim wiz As AeroWizard = Nothing
            ' Create an instance of the wizard
            wiz = New AeroWizard()
            With wiz
                .HeaderImage = TorreTo.Shell.ShellHelper.GetResImg("CyvoFen.MELVAVEL.Wizards.Resources.Items.Images", "barcode_24")
                ' Set the mode to change the item linkage
                .Frame.WizardSession.Item("WizardMode") = WizardUtilities.WizardMode.WizardChangeLinkage
                ' Set a reference to the concept object
                .Frame.WizardSession.Item("ConceptRef") = Concept
                ' Show this page first
                .Frame.Go(GetType(ItemSelectItem))
                dResult = .ShowDialog(Me)
            End With
            If dResult = Windows.Forms.DialogResult.OK Then
                ' If the user picks the same item, the buttons would be linked back to themselves.
                ' That choice is rejected, and the nested wizard is disposed before leaving.
                If Item.ID = DirectCast(wiz.Frame.WizardSession.Item("ItemRef"), Item).ID Then
                    MsgBox("You cannot link the item you are unlinking. Please select a different item.", MsgBoxStyle.Exclamation, "Error")
                    wiz.Dispose()
                    Exit Sub
                End If
                ' Verify that the link should be made in the database.
                sb = New System.Text.StringBuilder
                sb.Append("Are you sure you want to link the item " & DirectCast(wiz.Frame.WizardSession.Item("ItemRef"), Item).Name & " to the button(s) listed below?")
                sb.AppendLine("")
                sb.AppendLine("")
                For Each btn As Button In Item.Buttons
                    sb.AppendLine("Button: " & btn.Name)
                Next
                ' Only Yes goes ahead. No and Cancel both leave the buttons unchanged and fall
                ' through to disposing the nested wizard.
                result = MsgBox(sb.ToString, MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Are you sure")
                If result = MsgBoxResult.Yes Then
                    For Each btn As Button In Item.Buttons
                        ' Change the ItemID on the specified buttons, but don't perform all the processing keeping the prices in synch, etc... will occur. We don't need any of that. If a new linked item to a button matters.. will cause it to 
                        ' have to be a whole other procedure. This is not where to write that piece of functionality.
                        btn.Item = DirectCast(wiz.Frame.WizardSession.Item("ItemRef"), Item)
                        btn.NotProcessModifierFlag = True
                        ' Each button is saved inside the loop. If one save throws, the buttons
                        ' earlier in the list stay saved with the new item.
                        btn.Save()
                    Next
                    MsgBox("Process Complete.", MsgBoxStyle.Information, "Finished")
                    ' Ends the outer wizard once the buttons are saved. The nested wizard is still
                    ' disposed after this.
                    Me.Frame.Finish()
                End If
            End If
            wiz.Dispose()
        End If

    End Sub

    Private Sub cmdOnOff_Click(sender As Object, e As EventArgs) Handles cmdOnOff.Click
        Me.Frame.Go(GetType(ItemTurnOnOff))
    End Sub

#End Region

#Region " METHODS "
    Private Sub SetPropertiesFromResources()
        ' The title and header both use the item's name. The header text depends on whether
        ' WizardMode is WizardModify or any other mode.
        Me.Title = String.Format("What do you want to do with '{0}'?", Item.Name)

        If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            Me.HeaderTitle = String.Format(MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Managing, Item.Name)
        Else
            Me.HeaderTitle = String.Format(MELVAVEL.Wizards.Resources.Generic.Text.WizardHeader_Adding, Item.Name)
        End If

        If Item.Buttons.Count > 0 Then
            ' Enable item unlinking.
            Me.cmdUnlinkItemFromButtons.Enabled = True
        Else
            ' Disable item unlinking.
            Me.cmdUnlinkItemFromButtons.Enabled = False
        End If

        ' With tags on, the tag link is enabled only when the concept has at least one tag type.
        ' With tags off, the on/off link moves up into the hidden tag link's position so no gap is
        ' left.
        If Me.Concept.EnableItemTags Then
            Me.cmdManageItemTags.Enabled = (Me.Concept.ItemTagTypes.Count > 0)
            cmdManageItemTags.Image = MELVAVEL.Wizards.Resources.ItemTags.Image.itemtag_48x48
        Else
            Me.cmdOnOff.Top = Me.cmdManageItemTags.Top
            Me.cmdManageItemTags.Visible = False
        End If

        ' Enabled is reset on every entry because the branch below may disable it, and a later
        ' entry must start from enabled again.
        Me.cmdOnOff.Enabled = True
        If Me.Item.Disabled Then
            Me.cmdOnOff.Text = "Turn on this item"
            Me.cmdOnOff.Description = "Enable this item."
            Me.cmdOnOff.Image = Resources.Items.Images.items_shield_apply_48x48
        Else

            Me.cmdOnOff.Text = "Turn off this item"
            Me.cmdOnOff.Description = "Disable this item."
            Me.cmdOnOff.Image = Resources.Items.Images.items_shield_delete_48x48

            ' A disabled item can always be turned back on. An enabled item cannot be turned off
            ' while any of its buttons is active. For example, with two buttons where one has
            ' Disabled False, the link stays disabled and its description explains why.
            If Me.Item.Buttons.Count > 0 And Me.Item.Buttons.Any(Function(x) x.Disabled.Equals(False)) Then
                Me.cmdOnOff.Enabled = False
                Me.cmdOnOff.Description = "Item is associated to an active button and can not be disabled."
            End If

        End If

        Me.cmdManageSettings.Image = Resources.Items.Images.items_settings_48x48
        Me.cmdManagePrices.Image = Resources.PriceTiers.Images.price_settings_48x48
        Me.cmdUnlinkItemFromButtons.Image = Resources.ButtonBlue.Button_Blue_Unlocked_48x48
    End Sub
    ' True if a combination or redeemable coupon's button is linked to this item
    Private Function AssociatedCouponExists() As Boolean
        Dim hasCoupon As Boolean = False
        ' Stops at the first coupon whose button is linked to this item and whose type is
        ' Combination or Redeemable. A matching coupon of any other type is skipped, and the
        ' search goes on.
        For Each cpn As Coupon In Me.Concept.Coupons
            If cpn.Button.ItemID = Me.Item.ID Then
                ' This coupon button's is linked to our item. 
                If cpn.CouponType = Coupon.CouponTypes.Combination Or cpn.CouponType = Coupon.CouponTypes.Redeemable Then
                    hasCoupon = True
                    Exit For
                End If
            End If
        Next
        Return hasCoupon
    End Function

    ' True if an 'Instruction button' - Couponable or Redeemable - is linked to this item
    Private Function AssociatedButtonExists() As Boolean
        Dim hasButton As Boolean = False
        ' Scans every button in the concept, not only Item.Buttons, comparing ItemID. The first
        ' Couponable or Redeemable match ends the loop, and an empty button list returns False.
        For Each btn As Button In Me.Concept.Buttons
            If btn.ItemID = Me.Item.ID Then
                ' This button is linked to our item. 
                If btn.ButtonType = Button.ButtonTypes.Couponable Or btn.ButtonType = Button.ButtonTypes.Redeemable Then
                    hasButton = True
                    Exit For
                End If
            End If
        Next
        Return hasButton
    End Function
#End Region

End Class
