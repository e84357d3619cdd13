' Final wizard page for an item: it asks whether to save, then saves only prices, only item tags,
' or the full item, and finishes the wizard when the save succeeds. A full save has two paths. In
' multi-record change modes it copies chosen fields from the session's template Item onto every
' item in the session's Items dictionary. Otherwise it saves the single Item after checking its
' number, and shows the alternate-number box when that number is taken. All state passes through
' Frame.WizardSession keys such as "ItemRef", "ItemsRef", "ConceptRef" and "WizardMode".
' Save-and-add-new puts a new or copied item into the session and sends the wizard back to an
' earlier page.
Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Shell
Imports TorreTo.Shell.Wizard
Imports TorreTo.Data

Public Class ItemSaveExit
    Inherits SegoeUIWizardPage

#Region " Private Members "

    Private m_InitialNumber As Integer

#End Region

#Region " Private Properties "

    Private ReadOnly Property Concept As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private Property Item As Item
        Get
            Return Frame.GetSession(Of Item)("ItemRef")
        End Get
        Set(value As Item)
            Frame.WizardSession("ItemRef") = value
        End Set
    End Property

    ''' <summary>
    ''' Creates and stores an empty dictionary on the first read. With no selected items, the
    ''' multi-record loops then run zero times instead of failing on a missing session key.
    ''' </summary>
    Public Property Items As Dictionary(Of Guid, Item)
        Get
            If Not Frame.WizardSession.Contains("ItemsRef") Then
                Frame.WizardSession.Add("ItemsRef", New Dictionary(Of Guid, Item))
            End If
            Return Frame.GetSession(Of Dictionary(Of Guid, Item))("ItemsRef")
        End Get
        Set(value As Dictionary(Of Guid, Item))
            Frame.WizardSession("ItemsRef") = value
        End Set
    End Property

    Private ReadOnly Property WizardMode As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

    Public ReadOnly Property ItemChangeType As WizardUtilities.ItemsMultipleRecordChangeType
        Get
            Return Frame.GetSession(Of WizardUtilities.ItemsMultipleRecordChangeType)("ItemChangeType")
        End Get
    End Property

#End Region

#Region " Private Events "

    Private Sub ItemSaveExit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dock = DockStyle.Fill
    End Sub

    Private Sub ItemSaveExit_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        SetPropertiesFromResources()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim result As Boolean = True

        ' The prices-only and tags-only paths leave result True, so they always reach Finish. Only
        ' the full Save can keep the page open.
        If Frame.WizardSession("PricesOnly") = True And Frame.WizardSession("ChangePriceType") = False Then
            Item.SavePrices()
        ElseIf Frame.WizardSession("AssignItemTagsOnly") = True Then
            Item.SaveItemTagItems()
        Else
            result = Save()
        End If

        ' On failure the page stays open, and Save has already shown the message and alternate
        ' number for the user to correct.
        If result Then
            Frame.Finish()
            Me.Concept.GlobalItemsDataTable = Nothing
        End If

    End Sub

    Private Function Save() As Boolean
        Dim result As Boolean = True

        ' In multi-record mode result is never set False. Every item in Items is saved with the
        ' template's values, and the wizard then finishes.
        If WizardMode = WizardUtilities.WizardMode.WizardMultiRecordChange Then

            Select Case ItemChangeType

                Case WizardUtilities.ItemsMultipleRecordChangeType.AdvancedOptions
                    For Each currentItem As Item In Items.Values

                        currentItem.Barcode = Me.Item.Barcode
                        currentItem.MasterItemNumber = Me.Item.MasterItemNumber
                        currentItem.PrepMinutes = Me.Item.PrepMinutes
                        currentItem.FoodCostFromRecipe = Me.Item.FoodCostFromRecipe
                        currentItem.FoodCost = Me.Item.FoodCost
                        currentItem.Covers = Me.Item.Covers
                        currentItem.Points = Me.Item.Points
                        currentItem.BatchMultiplier = Me.Item.BatchMultiplier

                        currentItem.Save(True)

                    Next

                ' Each item gets the template's price tier group and the prompt-for-tier-group
                ' price type. Its existing prices are cleared before it is saved.
                Case WizardUtilities.ItemsMultipleRecordChangeType.PricingModel
                    For Each currentItem As Item In Items.Values
                        currentItem.PriceTierGroup = Me.Item.PriceTierGroup
                        currentItem.PriceTierGroupId = Me.Item.PriceTierGroupId
                        currentItem.PriceType = Item.PriceTypes.PromptPriceTierGroup
                        currentItem.Prices.Clear(False)
                        currentItem.Save(True)
                    Next

                Case WizardUtilities.ItemsMultipleRecordChangeType.Project
                    For Each currentItem As Item In Items.Values
                        currentItem.Project = Me.Item.Project
                        currentItem.Save(True)
                    Next

            End Select

        Else
            Dim changeNumber As Integer

            ' The box is made visible by an earlier attempt that found the number taken. A retry
            ' then uses the typed number instead of Item.Number.
            If txtAlternateNumber.Visible Then

                Dim newNumber As Integer
                ' TryParse leaves newNumber at 0 on bad text. IsValid reads and checks the text
                ' box itself either way.
                Integer.TryParse(txtAlternateNumber.Text, newNumber)

                If IsValid(newNumber) Then

                    ' A positive return is treated as the number being taken. For example, if 1005
                    ' was claimed in the meantime, result becomes False and the box is refilled
                    ' with the next free number.
                    changeNumber = Item.VerifyAndSave(CInt(txtAlternateNumber.Text), True)

                    If changeNumber > 0 Then
                        result = False
                        lblAlterateNumber.Visible = True
                        lblAlterateNumber.Text = "* Requested number taken. Next available number is:"
                        txtAlternateNumber.Visible = True
                        txtAlternateNumber.Text = Item.GetNextAvailableNumber()
                    End If
                Else
                    result = False
                End If

            Else

                changeNumber = Item.VerifyAndSave(Item.Number, True)

                If changeNumber > 0 Then
                    result = False
                    lblAlterateNumber.Visible = True
                    lblAlterateNumber.Text = "* Requested number taken. Next available number is:"
                    txtAlternateNumber.Visible = True
                    txtAlternateNumber.Text = Item.GetNextAvailableNumber()
                Else
                    ' Runs only after a successful save of this item when the concept uses a
                    ' global item list, and passes the linked global item's number.
                    If Concept.GlobalItemListEnabled Then
                        Item.UpdateConceptName(Item.GlobalItem.Number)
                    End If
                End If
            End If

        End If

        Return result

    End Function

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Frame.Cancel()
    End Sub

    ''' <summary>
    ''' Both branches save, replace the session Item, and differ only in the page they return to:
    ''' the name page, or global item selection when the global list is enabled.
    ''' </summary>
    Private Sub cmdSaveAndAddNew_Click(sender As Object, e As EventArgs) Handles cmdSaveAndAddNew.Click

        Dim result As Boolean = True

        If Not Concept.GlobalItemListEnabled Then
            result = Save()
            If result Then
                ' A stored GUID makes the new item a copy of that concept item. Without one, a
                ' blank item is created.
                If Frame.WizardSession("GUIDForItemToCopyFrom") Is Nothing Then
                    Item = Concept.CreateItem()
                Else
                    Item = Concept.CreateItem(Concept.Items(CType(Frame.WizardSession("GUIDForItemToCopyFrom"), Guid)))
                End If
                Frame.Go(GetType(ItemEnterName))
            End If

        Else

            result = Save()
            If result Then
                If Frame.WizardSession("GUIDForItemToCopyFrom") Is Nothing Then
                    Item = Concept.CreateItem()
                Else
                    Item = Concept.CreateItem(Concept.Items(CType(Frame.WizardSession("GUIDForItemToCopyFrom"), Guid)))
                End If
                Frame.Go(GetType(GlobalItemSelectGlobalItem))
            End If

        End If

    End Sub

#End Region

#Region " Private Methods "

    Private Sub SetPropertiesFromResources()

        ' Runs on every page entry, so the titles and the prefilled alternate number always
        ' reflect the current session Item.
        Title = String.Format("Set up is complete, save changes to '{0}'?", Item.Name)
        HeaderTitle = String.Format("Saving '{0}'", Item.Name)
        cmdSave.Image = CyvoFen.MELVAVEL.Wizards.Resources.Items.Images.items_check_48x48
        cmdCancel.Image = CyvoFen.MELVAVEL.Wizards.Resources.Items.Images.items_delete_48x48
        cmdSaveAndAddNew.Image = CyvoFen.MELVAVEL.Wizards.Resources.Items.Images.items_check_48x48
        txtAlternateNumber.Text = Item.Number.ToString()

        ' The save-and-add-new button is offered only in copy mode.
        If WizardMode = WizardUtilities.WizardMode.WizardCopy Then
            cmdSaveAndAddNew.Visible = True
        Else
            cmdSaveAndAddNew.Visible = False
        End If
    End Sub

    Private Function IsValid(ByVal NewNumber As Integer) As Boolean

        Dim msg As String = ""
        Dim retVal = True

        Dim value As Integer
        ' Rejects unparsable, zero, negative or empty text. For "abc", TryParse fails and OrElse
        ' stops before Integer.Parse could throw. For "0", the second test fails the number.
        If Not Integer.TryParse(txtAlternateNumber.Text, value) OrElse Not Integer.Parse(txtAlternateNumber.Text) > 0 OrElse txtAlternateNumber.Text.Length = 0 Then
            msg = "* You must specify a valid numeric value greater than 0"
            txtAlternateNumber.Focus()
            retVal = False
        ElseIf Int32.Parse(txtAlternateNumber.Text) > Concept.InventoryBreakpoint Then
            msg = String.Format("* {0} is greater than the defined inventory breakpoint of {1}", txtAlternateNumber.Text, Concept.InventoryBreakpoint)
            txtAlternateNumber.Focus()
            retVal = False
        ElseIf Item.IsNumberAvailable(CInt(txtAlternateNumber.Text)) <> 0 Then
            msg = "* An item with that number already exists, please specify a unique number"
            retVal = False
        End If

        ' The label is shown only when a check failed. A success leaves any earlier message as it
        ' was.
        If msg.Length > 0 Then
            lblAlterateNumber.Visible = True
            lblAlterateNumber.Text = msg
        End If

        Return retVal

    End Function

#End Region

End Class
