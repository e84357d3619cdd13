' Final wizard page that lists the screen buttons tied to the coupon's button, lets the user tick
' which ones to update, and on save writes the coupon data and copies the button's name and
' properties onto the ticked screen buttons. Coupon and Concept are looked up in the wizard
' frame's session under "CouponRef" and "ConceptRef" on every access. Load fills and sorts the
' grid. Save first rebuilds the item's prices from the coupon type, then saves the button, the
' coupon, the item and the discount overrides, then updates the ticked screen buttons and finishes
' the frame.
Imports Cyvofen.MELVAVEL.DataObjects
<System.ComponentModel.ToolboxItem(False)> _
Public Class CouponSaveExit

    Private ReadOnly Property Coupon() As Coupon
        Get
            ' Calls GetSession on every read instead of caching, so each use below sees whatever
            ' coupon the session holds at that moment.
            Return Me.Frame.GetSession(Of Coupon)("CouponRef")
        End Get
    End Property

    Private ReadOnly Property Concept() As Concept
        Get
            Return Me.Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private Sub CouponSaveExit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Rows are laid out as tick, screen name, tier name or "Master", button name, button ID
        ' and an is-tiered flag, all stored as strings.
        Me.Dock = DockStyle.Fill
        If Not Coupon Is Nothing Then
            Dim intRowCount As Integer
            Me.dgvScreenButtons.Rows.Clear()
            Dim msb As ScreenButton
            For Each msb In Coupon.Button.MasterScreenButtons
                ' Master buttons start ticked and use the literal "Master" in the tier column,
                ' because they belong to no screen tier.
                Me.dgvScreenButtons.Rows.Add(New String() {True.ToString, Concept.Screen(msb.ScreenID).Name, "Master", msb.Name.ToString, msb.ID.ToString, False.ToString})
            Next
            Dim tsb As ScreenButton
            For Each tsb In Coupon.Button.TieredScreenButtons
                ' A tiered button is listed only when both its screen and its tier resolve in the
                ' concept. Unlisted buttons can never be ticked, so Save leaves them unchanged.
                If Not Concept.Screen(tsb.ScreenID) Is Nothing AndAlso Not Concept.Screen(tsb.ScreenID).ScreenTierGroup.ScreenTiers(tsb.ScreenTierID) Is Nothing Then
                    Me.dgvScreenButtons.Rows.Add(New String() {True.ToString, Concept.Screen(tsb.ScreenID).Name, Concept.Screen(tsb.ScreenID).ScreenTierGroup.ScreenTiers(tsb.ScreenTierID).Name, tsb.Name.ToString, tsb.ID.ToString, True.ToString})
                End If
            Next

            ' Sorts by column 1, the screen name, so master and tiered buttons on the same screen
            ' end up next to each other.
            Me.dgvScreenButtons.Sort(Me.dgvScreenButtons.Columns(1), System.ComponentModel.ListSortDirection.Ascending)

            If Me.dgvScreenButtons.Rows.Count > 0 Then
                ' Clears the row highlight the grid applies after filling. The tick values in
                ' column 0 stay as they are.
                For intRowCount = 0 To Me.dgvScreenButtons.Rows.Count - 1
                    Me.dgvScreenButtons.Rows(intRowCount).Selected = False
                Next
            Else
                ' With no screen buttons, the grid, its message and the All/None buttons are
                ' hidden, leaving only Save and Cancel.
                Me.dgvScreenButtons.Visible = False
                Me.lblScrButtonMessage.Visible = False
                Me.cmdAll.Visible = False
                Me.cmdNone.Visible = False
            End If
        Else
            ' Without a coupon in the session there is nothing to list, so the same controls are
            ' hidden.
            Me.dgvScreenButtons.Visible = False
            Me.lblScrButtonMessage.Visible = False
            Me.cmdAll.Visible = False
            Me.cmdNone.Visible = False
        End If
    End Sub

    Private Sub CouponSaveExit_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        ' Runs on each entry to the page, so the titles show the coupon's current name even if an
        ' earlier page renamed it.
        SetPropertiesFromResources()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Me.Cursor = Cursors.WaitCursor
        ' Prices must be rebuilt before the item is saved on the following lines, or the item
        ' would be stored with its old price list.
        SetItemPrice()
        Me.Coupon.Button.Save(True)
        Me.Coupon.Save(True)
        Me.Coupon.Button.Item.Save(True)

        ' Discount-level overrides are saved separately, keyed by the coupon's ID.
        Coupon.SaveCouponsOverridesDiscountLevels(Coupon.ID())

        Dim lstSelectedScreens As New List(Of Guid)
        Dim sbSize As ButtonProperties.ButtonSizes
        lstSelectedScreens.Clear()
        If Me.dgvScreenButtons.Rows.Count > 0 Then
            Dim row As DataGridViewRow
            For Each row In Me.dgvScreenButtons.Rows
                ' Cells were filled with True.ToString, so this comparison depends on VB
                ' converting the cell value to Boolean.
                If row.Cells(0).Value = True Then
                    ' The ID parsed back from the row is the only link between a ticked row and
                    ' the ScreenButton objects matched in the loops below.
                    lstSelectedScreens.Add(New Guid(row.Cells("ScreenButtonId").Value.ToString))
                End If
            Next
            Dim msb As ScreenButton
            For Each msb In Coupon.Button.MasterScreenButtons
                If lstSelectedScreens.Contains(msb.ID) Then
                    msb.Name = Coupon.Button.Name
                    'Caching issues copying all properties
                    sbSize = msb.ButtonProperties.DefaultSize
                    ' A new ButtonProperties object is built from the coupon button's properties,
                    ' so the screen button does not hold the same instance.
                    msb.ButtonProperties = New ButtonProperties(Coupon.Button.Properties)
                    msb.ButtonProperties.DefaultSize = sbSize
                    msb.Save(True)
                End If
            Next
            Dim tsb As ScreenButton
            For Each tsb In Coupon.Button.TieredScreenButtons
                If lstSelectedScreens.Contains(tsb.ID) Then
                    tsb.Name = Coupon.Button.Name
                    'Caching issues copying all properties
                    sbSize = tsb.ButtonProperties.DefaultSize
                    tsb.ButtonProperties = New ButtonProperties(Coupon.Button.Properties)
                    tsb.ButtonProperties.DefaultSize = sbSize
                    tsb.Save(True)
                End If
            Next
        End If
        Me.Cursor = Cursors.Default
        ' Finish runs only after every save above has completed on this thread.
        Me.Frame.Finish()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Ends the wizard without calling any of the saves in cmdSave_Click.
        Me.Frame.Cancel()
    End Sub

    Private Sub SetPropertiesFromResources()
        Me.Title = String.Format("Set up is complete, save changes to '{0}'?", Coupon.Name)
        Me.HeaderTitle = String.Format("Saving '{0}'", Coupon.Name)
        Me.cmdSave.Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Green_Check_48x48
        Me.cmdCancel.Image = CyvoFen.MELVAVEL.Wizards.Resources.Coupon.Images.Coupon_Red_Delete_48x48
    End Sub
#Region "setItemprice"
    'SetItemPrices logic
    'This method will set the prices for the Item associated with Coupon
    'price amount for the actual price levels will be set picking of the values
    'set by user in the set up minimum check amount page

    'For the Required amount price levels will be set to zero.

    'For the optional values will be set to zero where cases(Min check amount set to false in 'set optional discount page)

    Private Sub SetItemPrice()
        ' Coupon types not listed here leave the item's prices untouched. The arguments read the
        ' existing Prices entries before the called method clears the list.
        Select Case Coupon.CouponType
            Case Coupon.CouponTypes.TieredFixedPricing
                ' Tiered fixed pricing becomes a single level-1 price of 0 on the concept's first
                ' price tier. Conditional pricing does the same with -1.
                SetSinglePrice(0, Concept.GetAllPriceTiers(0).ID)
            Case Coupon.CouponTypes.ConditionalPricing
                SetSinglePrice(-1, Concept.GetAllPriceTiers(0).ID)
            Case Coupon.CouponTypes.SingleTieredBenefitLeveled
                ' Uses And rather than AndAlso, so Coupon.MinimumCheckAmount is read even when the
                ' session key is absent. The three-price overload adds the session amount as level
                ' 3.
                If Me.Frame.WizardSession.ContainsKey("MinimumCheckAmount") And Coupon.MinimumCheckAmount Then
                    ' Example: with Prices(1).Price = 2.50 and a minimum check of 20, the new
                    ' levels are 1:0, 2:2.50 and 3:20, all on Prices(1)'s tier.
                    SetLeveledSingleTier(0, Coupon.Button.Item.Prices(1).Price, Me.Frame.GetSession(Of Decimal)("MinimumCheckAmount"), Coupon.Button.Item.Prices(1).PriceTierID)
                Else
                    SetLeveledSingleTier(0, Coupon.Button.Item.Prices(1).Price, Coupon.Button.Item.Prices(1).PriceTierID)
                End If
            Case Coupon.CouponTypes.SingleTieredFixed, Coupon.CouponTypes.SingleTieredBenefitFixed
                If Me.Frame.WizardSession.ContainsKey("MinimumCheckAmount") And Coupon.MinimumCheckAmount Then
                    ' Example: with Prices(0) = 5, Prices(1) = 2 and a minimum of 20, the levels
                    ' become 1:5, 2:2 and 3:20, all on Prices(0)'s tier.
                    SetLeveledSingleTier(Coupon.Button.Item.Prices(0).Price, Coupon.Button.Item.Prices(1).Price, Me.Frame.GetSession(Of Decimal)("MinimumCheckAmount"), Coupon.Button.Item.Prices(0).PriceTierID)
                Else
                    SetLeveledSingleTier(Coupon.Button.Item.Prices(0).Price, Coupon.Button.Item.Prices(1).Price, Coupon.Button.Item.Prices(0).PriceTierID)
                End If
            Case Coupon.CouponTypes.SingleTieredPricing
                If Me.Frame.WizardSession.ContainsKey("MinimumCheckAmount") And Coupon.MinimumCheckAmount Then
                    SetLeveledSingleTier(0, Coupon.Button.Item.Prices(1).Price, Me.Frame.GetSession(Of Decimal)("MinimumCheckAmount"), Coupon.Button.Item.Prices(1).PriceTierID)
                Else
                    SetLeveledSingleTier(0, Coupon.Button.Item.Prices(1).Price, Coupon.Button.Item.Prices(1).PriceTierID)
                End If
        End Select
        ''DiscountPricing context is run in a different wozard
    End Sub

    ''' <summary>
    ''' Replaces the whole price list with one level-1 entry on the given tier and switches the item
    ''' to tiered pricing.
    ''' </summary>
    Private Sub SetSinglePrice(ByVal Price As Decimal, ByVal PriceTierId As Guid)
        'Get item and set prices
        Coupon.Button.Item.PriceType = Item.PriceTypes.tieredPricing
        Coupon.Button.Item.Prices.Clear(True)
        Coupon.Button.Item.Prices.Add(New Price(1, Price, PriceTierId))
    End Sub

    ''' <summary>
    ''' Needs at least two existing prices, because indexes 0 and 1 are read before the list is
    ''' cleared. The result is two levels on one tier.
    ''' </summary>
    Private Sub SetLeveledSingleTier(ByVal price1 As Decimal, ByVal price2 As Decimal, ByVal PriceTierId As Guid)
        Coupon.Button.Item.Prices(0).PriceTierID = PriceTierId
        Coupon.Button.Item.Prices(1).PriceTierID = PriceTierId
        Coupon.Button.Item.PriceType = Item.PriceTypes.leveledSingleTier
        Coupon.Button.Item.Prices.Clear(True)
        Coupon.Button.Item.Prices.Add(New Price(1, price1, PriceTierId))
        Coupon.Button.Item.Prices.Add(New Price(2, price2, PriceTierId))
    End Sub

    ''' <summary>
    ''' Clears the list and adds levels 1 to 3 on one tier. Callers pass the minimum check amount as
    ''' the third price.
    ''' </summary>
    Private Sub SetLeveledSingleTier(ByVal price1 As Decimal, ByVal price2 As Decimal, ByVal price3 As Decimal, ByVal PriceTierId As Guid)
        Coupon.Button.Item.PriceType = Item.PriceTypes.leveledSingleTier
        Coupon.Button.Item.Prices.Clear(True)
        Coupon.Button.Item.Prices.Add(New Price(1, price1, PriceTierId))
        Coupon.Button.Item.Prices.Add(New Price(2, price2, PriceTierId))
        Coupon.Button.Item.Prices.Add(New Price(3, price3, PriceTierId))
    End Sub
#End Region
    Private Sub dgvScreenButtons_CellMouseUp(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvScreenButtons.CellMouseUp
        ' A DataGridView keeps a checkbox change pending until the cell loses focus. Committing it
        ' on mouse-up makes the tick visible to Save right away.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = Me.dgvScreenButtons.Columns("Selected").Index Then
            Me.dgvScreenButtons.EndEdit()
            Me.dgvScreenButtons.RefreshEdit()
        End If
    End Sub

    Private Sub cmdAll_Click(sender As System.Object, e As System.EventArgs) Handles cmdAll.Click
        If Me.dgvScreenButtons.Rows.Count > 0 Then
            Dim row As DataGridViewRow
            For Each row In Me.dgvScreenButtons.Rows
                ' Ticks every listed row. Nothing is saved until Save is clicked.
                row.Cells(0).Value = True
            Next
        End If
    End Sub

    Private Sub cmdNone_Click(sender As System.Object, e As System.EventArgs) Handles cmdNone.Click
        If Me.dgvScreenButtons.Rows.Count > 0 Then
            Dim row As DataGridViewRow
            For Each row In Me.dgvScreenButtons.Rows
                ' Unticks every row, so Save would update no screen buttons.
                row.Cells(0).Value = False
            Next
        End If
    End Sub
End Class
