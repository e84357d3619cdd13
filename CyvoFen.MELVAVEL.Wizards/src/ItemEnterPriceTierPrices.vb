Imports CyvoFen.MELVAVEL.DataObjects
Imports TorreTo.Data

''' <summary>
''' Enters the item's prices for every price tier of its tier group and every price level of the
''' concept: one row a tier, one column (clmnPrice + price number) a level.
''' </summary>
Public Class ItemEnterPriceTierPrices

    ''' <summary>
    ''' The item is shared between wizard pages through the session under "ItemRef" and is read
    ''' again on each access.
    ''' </summary>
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

    Private Sub ItemEnterPriceTierPrices_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ItemEnterPriceTierPrices_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Me.Title = "Set up prices"
        Me.HeaderTitle = String.Format(If(WizardMode = WizardUtilities.WizardMode.WizardModify, "Managing '{0}'", "Adding '{0}'"), Me.Item.Name)

        Dim currentConcept As Concept = Me.Frame.GetSession(Of Concept)("ConceptRef")
        currentConcept.LoadPriceLevels(False)
        currentConcept.LoadPriceTierGroups(False)
        ' The note shows only when the concept has no price tier groups.
        lblNote.Visible = currentConcept.PriceTierGroups.Count = 0

        ' Column 0 holds the tier id and column 1 the tier name. Each level then gets a Decimal
        ' column named clmnPrice plus its PriceNumber. WizardPageLeave and CellValidating rely on
        ' ordinals 0 and 1 being id and name.
        Dim table As New DataTable
        table.Columns.Add("clmnTierId", GetType(Guid))
        table.Columns.Add("clmnPriceTierName", GetType(String))
        For Each level As PriceLevel In currentConcept.PriceLevels
            table.Columns.Add("clmnPrice" & level.PriceNumber, GetType(Decimal))
        Next
        ' There is one row for each tier of the item's tier group. Every level starts at 0, so a
        ' tier or level with no stored price shows 0.
        For Each tier As PriceTier In Me.Item.PriceTierGroup.PriceTiers
            Dim row As DataRow = table.Rows.Add(CType(tier, UniqueObject).ID, tier.Name)
            For Each level As PriceLevel In currentConcept.PriceLevels
                row("clmnPrice" & level.PriceNumber) = 0D
            Next
            For Each itemPrice As Price In Me.Item.Prices
                ' A price is shown only when its tier matches and its level has a column. For
                ' example, a price numbered 4 when the concept has levels 1 to 3 is not shown.
                If itemPrice.PriceTierID = CType(tier, UniqueObject).ID AndAlso table.Columns.Contains("clmnPrice" & CType(itemPrice, SettingObject).Number) Then
                    row("clmnPrice" & CType(itemPrice, SettingObject).Number) = itemPrice.Price
                End If
            Next
        Next
        dgvPrices.DataSource = table
        dgvPrices.Columns("clmnTierId").Visible = False
        dgvPrices.Columns("clmnPriceTierName").HeaderText = "Name"
        dgvPrices.Columns("clmnPriceTierName").ReadOnly = True
        dgvPrices.Columns("clmnPriceTierName").DefaultCellStyle.BackColor = Color.Gainsboro
        For Each level As PriceLevel In currentConcept.PriceLevels
            dgvPrices.Columns("clmnPrice" & level.PriceNumber).HeaderText = level.Name
            dgvPrices.Columns("clmnPrice" & level.PriceNumber).DefaultCellStyle.Format = "C2"
        Next

        ' As on the other price pages: prices only and multi-record changes go to save, else on
        ' to the discounts.
        If WizardMode = WizardUtilities.WizardMode.WizardMultiRecordChange OrElse Me.Frame.GetSession(Of Boolean)("PricesOnly") Then
            Me.NextPage = GetType(ItemSaveExit)
        ElseIf Me.Item.UseDiscountOverrides Then
            Me.NextPage = GetType(ItemEnterDiscounts)
        Else
            Me.NextPage = GetType(ItemViewDiscountTiers)
        End If
        Me.cmdManagePrices.Image = Global.CyvoFen.MELVAVEL.Wizards.Resources.PNG_eVista_48x48.secure_yellow_48x48
        ' Manage prices is hidden when adding an item and in multi-record change mode.
        Me.cmdManagePrices.Visible = WizardMode <> WizardUtilities.WizardMode.WizardAdd AndAlso WizardMode <> WizardUtilities.WizardMode.WizardMultiRecordChange
    End Sub

    Private Sub ItemEnterPriceTierPrices_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        dgvPrices.EndEdit()
        ' The item's prices are rebuilt entirely from the grid. Every tier and level gets a Price,
        ' including those left at 0, and a price not shown in the grid is not carried over.
        Me.Item.Prices.Clear(False)
        For Each row As DataRow In CType(Me.dgvPrices.DataSource, DataTable).Rows
            For Each column As DataColumn In row.Table.Columns
                ' Ordinal above 1 skips the id and name columns. The level number comes from the
                ' column name, so "clmnPrice3" gives level 3.
                If column.Ordinal > 1 Then
                    Me.Item.Prices.Add(New Price(CInt(column.ColumnName.Substring("clmnPrice".Length)), CDec(row(column)))).PriceTierID = CType(row(0), Guid)
                End If
            Next
        Next
    End Sub

    Private Sub dgvPrices_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvPrices.CellValidating
        Dim amount As Decimal
        ' Currency formatting is stripped before parsing: "(5.00)" becomes "-5.00" and "$5.00"
        ' becomes "5.00". Columns 0 and 1 are not checked.
        If e.ColumnIndex > 1 AndAlso Not Decimal.TryParse(e.FormattedValue.ToString().Replace("(", "-").Replace(")", "").Replace("$", ""), amount) Then
            ' CancelEdit puts back the previous value, and e.Cancel keeps the focus on the cell.
            Me.dgvPrices.CancelEdit()
            e.Cancel = True
        End If
    End Sub

    Private Sub cmdManagePrices_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdManagePrices.Click
        ' This leaves this page for the page where the item's price tier option is chosen.
        Me.Frame.Go(GetType(ItemSelectPriceTierOption))
    End Sub

End Class
