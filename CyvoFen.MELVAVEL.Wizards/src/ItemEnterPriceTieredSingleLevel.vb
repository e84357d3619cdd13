Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Shell
Imports TorreTo.Data

Public Class ItemEnterPriceTieredSingleLevel


    Private ReadOnly Property Item() As Item
        Get
            Return Me.Frame.GetSession(Of Item)("ItemRef")
        End Get
    End Property
    Private ReadOnly Property WizardMode() As WizardUtilities.WizardMode
        Get
            Return Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode")
        End Get
    End Property

#Region "Page Level Events"

    Private Sub ItemEnterPriceTieredSingleLevel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub


    Private Sub ItemEnterPriceTieredSingleLevel_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.Title = "Set up prices"

        'set our command button image
        Me.cmdManagePrices.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.secure_yellow_48x48

        'Create our data table
        CreateDataTable()

        If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Or _
            WizardMode = WizardUtilities.WizardMode.WizardMultiRecordChange Then

            Dim sessionConcept As Concept = Me.Frame.GetSession(Of Concept)("ConceptRef")

            If sessionConcept.Items.Count > 0 Then

                Me.HeaderTitle = String.Format("Managing '{0}'", Me.Item.Name)
            Else
                'user went back and selected none for one of the pricing options, if you click none, any setup price work for article is wiped out, meaning no article selected, so we are actually adding now
                Me.HeaderTitle = String.Format("Adding '{0}'", Me.Item.Name)
            End If

        Else
            Me.HeaderTitle = String.Format("Adding '{0}'", Me.Item.Name)
        End If

        'get the concept
        Dim currentConcept As Concept = Me.Frame.GetSession(Of Concept)("ConceptRef")
        currentConcept.LoadPriceLevels(False)
        currentConcept.LoadPriceTierGroups(False)
        ' The note checks the concept's tier groups, while the rows below come from the item's own
        ' tier group.
        lblNote.Visible = currentConcept.PriceTierGroups.Count = 0
        For Each tier As PriceTier In Me.Frame.GetSession(Of Item)("ItemRef").PriceTierGroup.PriceTiers
            ' Each tier starts at 0 so a tier with no stored price still shows a value and saves
            ' as a decimal.
            CType(Me.dgvPrices.DataSource, DataTable).Rows.Add(CType(tier, TorreTo.Data.UniqueObject).ID, tier.Name, tier.Description, 0.0)
            For Each itemTier As Price In Me.Item.Prices
                If itemTier.PriceTierID = CType(tier, TorreTo.Data.UniqueObject).ID Then
                    ' Maps a price's Number to a column: Number 1 goes to index 3 (clmnPrice1).
                    ' The row just added is the last one in the table.
                    CType(Me.dgvPrices.DataSource, DataTable).Rows(CType(Me.dgvPrices.DataSource, DataTable).Rows.Count - 1)(CType(itemTier, SettingObject).Number + 2) = itemTier.Price
                End If
            Next
        Next

        With Me.dgvPrices
            'set the columns headers and visible columns
            .Columns("clmnTierId").Visible = False

            .Columns("clmnPriceTierName").HeaderText = "Name"
            .Columns("clmnPriceTierName").ReadOnly = True
            .Columns("clmnPriceTierName").DefaultCellStyle.BackColor = Color.Gainsboro

            .Columns("clmnPriceTierDescription").HeaderText = "Description"
            .Columns("clmnPriceTierDescription").ReadOnly = True
            .Columns("clmnPriceTierDescription").DefaultCellStyle.BackColor = Color.Gainsboro
        End With

        Me.dgvPrices.Columns("clmnPrice1").HeaderText = "Item Price"
        Me.dgvPrices.Columns("clmnPrice1").Visible = True
        Me.dgvPrices.Columns("clmnPrice1").DefaultCellStyle.Format = "C2"

        'based on what pricing model we came from, set our next page button
        If Me.WizardMode = WizardUtilities.WizardMode.WizardMultiRecordChange Then
            ' A multi-record change always goes straight to save and exit, skipping the discount
            ' pages.
            Me.NextPage = GetType(ItemSaveExit)
        Else
            'determine which way to go, to fixed, to tiered and custom discounts, or just tiered
            'we are using tiered pricing
            'if the user selects prices only, and went from no price, we go to the save exit screen
            'or else we go on to the discount tier screen
            If Me.Frame.WizardSession("PricesOnly") = True Then
                Me.NextPage = GetType(ItemSaveExit)
            Else
                ' Items with discount overrides go to their own discount entry. All others only
                ' view the tier discounts.
                If Me.Item.UseDiscountOverrides Then
                    Me.NextPage = GetType(ItemEnterDiscounts)
                Else
                    Me.NextPage = GetType(ItemViewDiscountTiers)
                End If
            End If
        End If


        ' The pricing model can only be changed when modifying a single item, never when adding
        ' one or in a multi-record change.
        If Me.WizardMode = WizardUtilities.WizardMode.WizardMultiRecordChange Then
            Me.cmdManagePrices.Visible = False
        Else

            'if we are adding an item, no need to show the change pricing button
            If Me.Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") <> WizardUtilities.WizardMode.WizardAdd Then
                Me.cmdManagePrices.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.secure_yellow_48x48
            Else
                Me.cmdManagePrices.Visible = False
            End If
        End If
    End Sub

    Private Sub ItemEnterPriceTieredSingleLevel_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        Dim rw As DataRow
        Dim i As Integer

        With Me.Item
            ' Prices are cleared and rebuilt from the grid, so every listed tier is saved,
            ' including those left at 0.
            .Prices.Clear(False)

            For Each rw In CType(Me.dgvPrices.DataSource, DataTable).Rows
                i = 3
                Do While i <= 3
                    ' Runs once, for i = 3. Price number 1 (3 - 2) gets the value from column 3,
                    ' and column 0 gives its tier id.
                    .Prices.Add(New Price((i - 2), CDec(rw(i)))).PriceTierID = CType(rw(0), Guid)
                    i = (i + 1)
                Loop
            Next
        End With
    End Sub

#End Region
    Private Sub dgvPrices_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvPrices.CellValidating


        If Me.dgvPrices.Rows.Count > 0 Then
            'if the user clicks on a cell, where the column value is nothing, simply do nothing
            If Me.dgvPrices.Rows(e.RowIndex).Cells.Count > 0 Then
                If Me.dgvPrices.Rows(e.RowIndex).Cells(e.ColumnIndex).Value IsNot Nothing Then
                    ' Columns 0 to 2 are the id, name and description; only the price column is
                    ' parsed.
                    If e.ColumnIndex > 2 Then
                        Dim normAmtStr As String
                        Dim normAmt As Decimal = 0
                        ' Accepts the accounting style that the C2 format can show: "($12.50)"
                        ' becomes "-12.50".
                        normAmtStr = e.FormattedValue.ToString().Replace("(", "-").Replace(")", "").Replace("$", "")
                        ' On a failed parse, TryParse leaves normAmt at 0, so the edit is
                        ' cancelled and the cell is reset to 0.
                        If Not Decimal.TryParse(normAmtStr, normAmt) Then
                            Me.dgvPrices.CancelEdit()
                            e.Cancel = True
                            Me.dgvPrices.SelectedCells(0).Value = normAmt
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub cmdManagePrices_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdManagePrices.Click
        Me.Frame.Go(GetType(ItemSelectPriceTierOption))
    End Sub

    ''' <summary>
    ''' Rebuilt on every page entry so rows from an earlier visit don't pile up; the old table is
    ''' disposed before a new one is bound.
    ''' </summary>
    Private Sub CreateDataTable()
        If Me.dgvPrices.DataSource IsNot Nothing Then
            CType(Me.dgvPrices.DataSource, DataTable).Dispose()
            Me.dgvPrices.DataSource = Nothing
        End If
        Dim tbl As New DataTable
        With tbl.Columns
            .Add("clmnTierId", GetType(System.Guid))
            .Add("clmnPriceTierName", GetType(System.String))
            .Add("clmnPriceTierDescription", GetType(System.String))
            ' Column order matters: the leave and validation handlers use positions (0 for the
            ' tier id, 3 for the price), not names.
            .Add("clmnPrice1", GetType(System.Decimal))
        End With
        dgvPrices.DataSource = tbl
        dgvPrices.Columns("clmnPriceTierDescription").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    End Sub
End Class
