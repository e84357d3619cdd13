''' <summary>
''' Wizard page that shows one row of prices for the item in session, with one editable currency
''' column for each of the concept's price levels, and writes those prices back to the item when the
''' page is left. On enter, it rebuilds the grid's DataTable and makes sure the concept has a price
''' tier group. It then fills each level's cell from the item's price at the same position, or zero.
''' It also picks the next page from the wizard mode, the PricesOnly flag and the item's discount
''' override flag. The item, concept and mode come from frame session keys shared with the other
''' wizard pages.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class ItemEnterPriceLeveledSingleTier
    Inherits TorreTo.Shell.Wizard.SegoeUIWizardPage

#Region "Properties"
    Private ReadOnly Property Item() As Cyvofen.MELVAVEL.DataObjects.Item
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Item)("ItemRef")
        End Get
    End Property

    Private ReadOnly Property Concept() As Cyvofen.MELVAVEL.DataObjects.Concept
        Get
            Return Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

#End Region

#Region "Form Event Handlers"

    Private Sub ItemEnterPriceLeveledSingleTier_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ItemEnterPriceLeveledSingleTier_WizardPageEnter(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageEnter
        Title = "Set up prices"
        ' Modify and multi-record change modes show "Managing" only when the concept already has
        ' items; every other mode shows "Adding".
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Or WizardMode = WizardUtilities.WizardMode.WizardMultiRecordChange Then
            If Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").Items.Count > 0 Then
                HeaderTitle = String.Format("Managing '{0}'", Item.Name)
            Else
                HeaderTitle = String.Format("Adding '{0}'", Item.Name)
            End If
        Else
            HeaderTitle = String.Format("Adding '{0}'", Item.Name)
        End If

        'Build Datatable  
        CreateDataTable()

        'Add PriceLevels to DT and Populate the item price
        Dim priceLevel As Cyvofen.MELVAVEL.DataObjects.PriceLevel
        With Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef")
            .LoadPriceLevels(False)
            .LoadPriceTierGroups(False)

            ' A concept with no tier groups gets a saved default group with one tier, and the
            ' groups are reloaded so the concept has a tier group when the leave handler attaches
            ' prices to a tier.
            If .PriceTierGroups.Count = 0 Then
                'No Price Tier Groups - create a default group
                Dim defaultTierGroup As Cyvofen.MELVAVEL.DataObjects.PriceTierGroup
                defaultTierGroup = .CreatePriceTierGroup("Default Price Tier Group")
                defaultTierGroup.AppendPriceTier("Default Price Tier")
                defaultTierGroup.Save(True)
                defaultTierGroup = Nothing
                .LoadPriceTierGroups(False)
            End If

            ' The grid holds exactly one row; its tier id cell gets the concept's ID, and every
            ' price below is written to row 0.
            CType(dgvPrices.DataSource, DataTable).Rows.Add(New Object() {.ID})
            For Each priceLevel In Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").PriceLevels
                ' Price level numbers start at 1 and double as column indexes, because column 0 is
                ' the tier id; the item's prices are read by position. Example: with three item
                ' prices, level 3 reads Prices.Item(2) and level 4 gets 0.0.
                If Item.Prices.Count >= priceLevel.PriceNumber Then
                    CType(dgvPrices.DataSource, DataTable).Rows(0)(priceLevel.PriceNumber) = Item.Prices.Item(priceLevel.PriceNumber - 1).Price
                Else
                    CType(dgvPrices.DataSource, DataTable).Rows(0)(priceLevel.PriceNumber) = 0.0
                End If
                ' CreateDataTable left every column hidden and read-only, so only columns that
                ' match a price level are shown and made editable here, formatted as currency with
                ' two decimals.
                dgvPrices.Columns(priceLevel.PriceNumber).DefaultCellStyle.Format = "C2"
                dgvPrices.Columns(priceLevel.PriceNumber).ReadOnly = False
                dgvPrices.Columns(priceLevel.PriceNumber).Visible = True
            Next

            'Populate the DataGrid  headers
            For Each priceLevel In .PriceLevels
                dgvPrices.Columns(priceLevel.PriceNumber).HeaderText = priceLevel.Name
            Next

            dgvPrices.Columns("clmnTierId").Visible = False
            'Set the next page in the wizard
            If WizardMode = WizardUtilities.WizardMode.WizardMultiRecordChange Then
                ' Multi-record change and prices-only runs go straight to saving; otherwise the
                ' item's discount override flag chooses between entering discounts and viewing
                ' discount tiers.
                NextPage = GetType(ItemSaveExit)
            ElseIf Frame.WizardSession("PricesOnly") = True Then
                NextPage = GetType(ItemSaveExit)
            ElseIf Item.UseDiscountOverrides = True Then
                NextPage = GetType(ItemEnterDiscounts)
            Else
                NextPage = GetType(ItemViewDiscountTiers)
            End If
        End With

        'Hide the 'change pricing model' button if we are doing a multi-record change
        If WizardMode = WizardUtilities.WizardMode.WizardMultiRecordChange Then
            ' The manage-prices button is hidden in multi-record change and add modes, and shown
            ' with the yellow secure image in any other mode.
            cmdManagePrices.Visible = False
        Else
            If Not Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardAdd Then
                cmdManagePrices.Image = CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.secure_yellow_48x48
            Else
                cmdManagePrices.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces the item's prices with the grid values. The old prices are cleared first. Then each
    ''' column from 1 up to the price level count adds a price whose number is the column index,
    ''' whose value is the row 0 cell, and whose tier is the concept's first price tier. Columns
    ''' past the level count are skipped.
    ''' </summary>
    Private Sub ItemEnterPriceLeveledSingleTier_WizardPageLeave(ByVal sender As System.Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles MyBase.WizardPageLeave
        Dim col As DataGridViewColumn
        With Item
            .Prices.Clear(True)
            For Each col In dgvPrices.Columns
                If col.Index <> 0 Then
                    If col.Index <= Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").PriceLevels.Count Then
                        'skip the 1st column which is actually the tier id
                        .Prices.Add(New Cyvofen.MELVAVEL.DataObjects.Price(col.Index, dgvPrices.Item(col.Index, 0).Value, Frame.GetSession(Of Cyvofen.MELVAVEL.DataObjects.Concept)("ConceptRef").GetAllPriceTiers(0).ID))
                    End If
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Strips "$" and ")" and turns "(" into "-" so accounting-style negatives parse; for example,
    ''' "($5.00)" becomes "-5.00". If parsing still fails, the edit is cancelled, e.Cancel keeps
    ''' focus in the cell, and the selected cell is set to the zero that the failed TryParse leaves
    ''' in price.
    ''' </summary>
    Private Sub dgvPrices_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles dgvPrices.CellValidating
        If dgvPrices.Rows.Count > 0 Then
            If dgvPrices.Rows(e.RowIndex).Cells.Count > 0 Then
                If dgvPrices.Rows(e.RowIndex).Cells(e.ColumnIndex).Value IsNot Nothing Then
                    If e.ColumnIndex > 0 Then 'don't do this for the tier id column
                        Dim value As String
                        Dim price As Decimal = Nothing
                        value = e.FormattedValue.ToString.Replace("(", "-").Replace(")", String.Empty).Replace("$", String.Empty)
                        'If just symbols (%, $, <, >) was entered, add an invalid zero.
                        If Not Decimal.TryParse(value, price) Then
                            dgvPrices.CancelEdit()
                            e.Cancel = True
                            dgvPrices.SelectedCells(0).Value = price
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub cmdManagePrices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManagePrices.Click
        ' Opens the ItemSelectPriceTierOption page so the pricing model can be changed.
        Frame.Go(GetType(ItemSelectPriceTierOption))
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Builds a fresh table with one Guid tier id column and one Decimal column per price level,
    ''' named clmnPriceLevel1 to clmnPriceLevelN, so each level's number equals its column index.
    ''' Any earlier table is disposed and unbound first, because every page enter rebuilds it. Level
    ''' columns are set to fill the width. All columns are then hidden and locked, and the enter
    ''' handler reopens the level columns.
    ''' </summary>
    Private Sub CreateDataTable()
        Dim dt As DataTable

        If dgvPrices.DataSource IsNot Nothing Then
            CType(dgvPrices.DataSource, DataTable).Dispose()
            dgvPrices.DataSource = Nothing
        End If
        'Create the data table
        dt = New DataTable
        dt.Columns.Add("clmnTierId", GetType(System.Guid))
        'Add PriceLevel columns to the records
        For i As Integer = 1 To Concept.PriceLevels.Count
            dt.Columns.Add("clmnPriceLevel" & CStr(i), GetType(System.Decimal))
        Next
        dgvPrices.DataSource = dt

        For i As Integer = 1 To Concept.PriceLevels.Count
            dgvPrices.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Next

        For Each col As DataGridViewColumn In dgvPrices.Columns
            col.Visible = False
            col.ReadOnly = True
        Next
    End Sub

#End Region

End Class
