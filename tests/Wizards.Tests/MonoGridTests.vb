Imports CyvoFen.MELVAVEL
Imports CyvoFen.MELVAVEL.Wizards
Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' Wizard grids driven as Mono drives them for a user: cells clicked with mouse messages, cells
''' edited through the grid's own editing control.
''' </summary>
Public Class MonoGridTests

    ''' <summary>Clicks a cell with a left-button down and up message at its centre, once the grid has laid out.</summary>
    Private Shared Sub ClickCell(ByVal grid As DataGridView, ByVal row As Integer, ByVal column As Integer)
        System.Windows.Forms.Application.DoEvents()
        WizardDriver.MouseClick(grid, grid.GetCellDisplayRectangle(column, row, False))
    End Sub

    <Fact>
    Public Sub ModifierGroupIsMadeByTickingTwoButtons()
        Dim root = WizardDriver.Start("MonoModifierGroup")
        Dim concept = WizardDriver.NewConcept(root, "Modifier concept")
        For Each name As String In {"Bacon", "Extra cheese"}
            Dim button = concept.CreateButton(name)
            button.ButtonType = Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.Modifier
            button.Save(True)
        Next

        WizardDriver.Run(New ModifierGroupWizardCommand("LaunchModifierGroupWizardAdd", root),
            Sub(w)
                w.Click("cmdCreateBlank")
                w.Type("txtName", "Toppings")
                w.Type("txtDescription", "Burger toppings")
                w.Next()
                w.Next()
                Dim grid = w.Find(Of DataGridView)("dgvSearchResults")
                For Each row As Integer In {0, 1}
                    grid.CurrentCell = grid.Rows(row).Cells("Select")
                    ClickCell(grid, row, grid.Columns("Select").Index)
                Next
                Assert.Equal("You have selected 2 buttons.", w.Find(Of Control)("lblInformation").Text)
                w.Next()
                Assert.IsType(Of ModifierGroupDesignModifierScreen)(w.Page)
                Assert.Equal({"Bacon", "Extra cheese"}, w.Find(Of Control)("flpModifierScreen").Controls.Cast(Of Control)().Select(Function(c) c.Text).OrderBy(Function(t) t).ToArray())
                w.Next()
                w.Next()
                w.Next()
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(2, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.ModifierGroups.Buttons] b INNER JOIN [MELVAVEL.ModifierGroups] g ON g.ModifierGroupId = b.ModifierGroupId WHERE g.ModifierGroupName = @p0", "Toppings"))
    End Sub

    <Fact>
    Public Sub DiscountTierTicksAreSavedAfterTheMajorCategoryIsChanged()
        Dim root = WizardDriver.Start("MonoDiscountTier")
        Dim concept = WizardDriver.NewConcept(root, "Discount concept")
        Dim drinks = concept.CreateMajorCategory("Drinks", 2, 0, 0)
        concept.MajorCategories.Add(drinks)
        Dim soda = drinks.CreateMinorCategory("Soda", 2, 0, 0)
        drinks.MinorCategories.Add(soda)
        drinks.Save(True)
        Dim tier = concept.CreateDiscountTier("Staff", True)
        tier.Description = "Staff"
        tier.Save(True)
        Dim session As New Hashtable From {{"ConceptRef", concept}, {"DiscountTierRef", tier}, {"WizardMode", WizardUtilities.WizardMode.WizardModify}}

        WizardDriver.Run(GetType(DiscountTierEnterDiscountLevels), session,
            Sub(w)
                w.Next()
                w.Find(Of ComboBox)("cmbMajorCategory").SelectedIndex = 1
                Dim grid = w.Find(Of DataGridView)("dgvDiscountMinor")
                ClickCell(grid, 0, 4)
                grid.EndEdit()
                w.Next()
                w.Click("cmdSaveChangesYes")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.DiscountTiers.MinorCategory.Discounts] WHERE DiscountTierId = @p0 AND MinorCategoryId = @p1 AND DiscountNumber = 1 AND DiscountAllowed = 1", tier.ID, soda.ID))
    End Sub

    <Fact>
    Public Sub GlobalItemRowsTypedWithEnterAreSavedOnceADuplicateNumberIsCorrected()
        Dim root = WizardDriver.Start("MonoGlobalItem")
        Dim concept = WizardDriver.NewConcept(root, "Global concept")
        concept.InventoryBreakpoint = 1000
        Dim session As New Hashtable From {{"ConceptRef", concept}}

        WizardDriver.Run(GetType(ItemSelectAction), session,
            Sub(w)
                w.Click("cmdManageGlobalItemList")
                Dim grid = w.Find(Of DataGridView)("dgvGlobalItems")
                For Each item In {({"Ribeye", "12oz ribeye steak", "301", "31"}), ({"Sirloin", "10oz sirloin", "301", "32"})}
                    ClickCell(grid, grid.NewRowIndex, grid.Columns("GlobalItemName").Index)
                    For Each value In item
                        TypeInCell(grid, value, If(value Is item.Last, Keys.Enter, Keys.Tab))
                    Next
                Next
                ClickCell(grid, grid.NewRowIndex - 1, grid.Columns("GlobalItemNumber").Index)
                TypeInCell(grid, "302", Keys.Enter)
                w.Next()
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(2, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Globals.Items] WHERE (GlobalItemName = @p0 AND GlobalItemNumber = 301) OR (GlobalItemName = @p1 AND GlobalItemNumber = 302)", "Ribeye", "Sirloin"))
    End Sub

    ''' <summary>Types a value into the current cell's editing control, as a key press starts its edit, and ends it with a key.</summary>
    Private Shared Sub TypeInCell(ByVal grid As DataGridView, ByVal value As String, ByVal key As Keys)
        grid.BeginEdit(True)
        grid.EditingControl.Text = value
        WizardDriver.Key(grid.EditingControl, key)
    End Sub

End Class
