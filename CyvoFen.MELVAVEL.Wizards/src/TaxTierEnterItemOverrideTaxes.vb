Imports CyvoFen.MELVAVEL.DataObjects

''' <summary>
''' Lists the concept's items with an Override flag and one flag a tax level. Items with Override
''' ticked keep their own taxes in this tier; SaveItemOverrideTaxes deletes the rest.
''' </summary>
Public Class TaxTierEnterItemOverrideTaxes

    ''' <summary>
    ''' Read from the wizard session on every access rather than cached, so the page always works on
    ''' the concept stored under "ConceptRef" before it opened.
    ''' </summary>
    Private ReadOnly Property Concept() As Concept
        Get
            Return Frame.GetSession(Of Concept)("ConceptRef")
        End Get
    End Property

    Private ReadOnly Property TaxTier() As TaxTier
        Get
            Return Frame.GetSession(Of TaxTier)("TaxTierRef")
        End Get
    End Property

    Private Sub TaxTierEnterItemOverrideTaxes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        ' The next page is fixed at load because it does not depend on the wizard mode or on any
        ' value entered here.
        Me.NextPage = GetType(TaxTierEnterSalesButtonItemType)
    End Sub

    ''' <summary>
    ''' The grid is rebuilt from the tier on every entry, so coming back to this page shows what the
    ''' leave handler last wrote into the tier's override records.
    ''' </summary>
    Private Sub TaxTierEnterItemOverrideTaxes_WizardPageEnter(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageEnter
        Title = "Set up item tax overrides"
        If Frame.GetSession(Of WizardUtilities.WizardMode)("WizardMode") = WizardUtilities.WizardMode.WizardModify Then
            HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Managing, TaxTier.Name)
        Else
            HeaderTitle = String.Format(Resources.Generic.Text.WizardHeader_Adding, TaxTier.Name)
        End If

        Dim table As New DataTable
        table.Columns.Add("ItemId", GetType(Guid))
        table.Columns.Add("ItemName", GetType(String))
        table.Columns.Add("Override", GetType(Boolean))
        For Each level As TaxLevel In TaxTier.TaxLevels
            ' Each level gets a column named "Tax" plus its number; for example, level 2 gives
            ' "Tax2". The leave handler and the header loop below look columns up by the same
            ' name.
            table.Columns.Add("Tax" & level.TaxNumber, GetType(Boolean))
        Next
        For Each item As Item In Concept.Items
            ' Override starts False and turns True if any of the item's records in this tier has
            ' Override set. For example, an item with records for levels 1 and 2, where only level
            ' 2 is overridden, shows ticked.
            Dim row As DataRow = table.Rows.Add(item.ID, item.Name, False)
            For Each level As TaxLevel In TaxTier.TaxLevels
                Dim tax As ItemOverrideTax = FindOverride(item.ID, level.TaxNumber)
                row("Tax" & level.TaxNumber) = tax IsNot Nothing AndAlso tax.TaxFlag
                If tax IsNot Nothing AndAlso tax.Override Then row("Override") = True
            Next
        Next
        ' The grid makes its columns from the bound table, so hiding and renaming them has to come
        ' after this line.
        dgvItemTaxes.DataSource = table
        dgvItemTaxes.Columns("ItemId").Visible = False
        dgvItemTaxes.Columns("ItemName").HeaderText = "Item"
        dgvItemTaxes.Columns("ItemName").ReadOnly = True
        For Each level As TaxLevel In TaxTier.TaxLevels
            dgvItemTaxes.Columns("Tax" & level.TaxNumber).HeaderText = level.Name
        Next
    End Sub

    Private Sub TaxTierEnterItemOverrideTaxes_WizardPageLeave(ByVal sender As Object, ByVal e As TorreTo.Shell.Wizard.PageEventArgs) Handles Me.WizardPageLeave
        ' Commits a check box cell still being edited; without this, the last click would not be
        ' in the table when it is read below.
        dgvItemTaxes.EndEdit()
        For Each row As DataRow In CType(dgvItemTaxes.DataSource, DataTable).Rows
            For Each level As TaxLevel In TaxTier.TaxLevels
                Dim tax As ItemOverrideTax = FindOverride(CType(row("ItemId"), Guid), level.TaxNumber)
                ' A record is created only for a ticked row that lacks one, so an item that was
                ' never overridden and is left unticked adds nothing to the tier.
                If tax Is Nothing AndAlso CBool(row("Override")) Then
                    tax = TaxTier.ItemOverrideTaxes.Add(New ItemOverrideTax(TaxTier.ID, CType(row("ItemId"), Guid), level.TaxNumber, True, False))
                End If
                ' Existing records are updated even when Override is now unticked, so they stay in
                ' the tier with Override False.
                If tax IsNot Nothing Then
                    tax.Override = CBool(row("Override"))
                    tax.TaxFlag = CBool(row("Tax" & level.TaxNumber))
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Linear search over the tier's overrides that returns the first record matching both item and
    ''' level number, or Nothing. It is called once per item and level on each enter and leave.
    ''' </summary>
    Private Function FindOverride(ByVal itemId As Guid, ByVal taxNumber As Integer) As ItemOverrideTax
        For Each tax As ItemOverrideTax In TaxTier.ItemOverrideTaxes
            If tax.ItemID = itemId AndAlso tax.Number = taxNumber Then Return tax
        Next
        Return Nothing
    End Function

End Class
