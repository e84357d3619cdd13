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
        ' DoEvents lets pending window messages be handled first, so the rectangle read on the
        ' next line reflects the grid's current layout and scroll position rather than a layout
        ' still waiting to be processed.
        System.Windows.Forms.Application.DoEvents()
        ' With cutOverflow False, GetCellDisplayRectangle gives the whole cell even when only part
        ' of it shows. It gives Rectangle.Empty for a cell that is not displayed, so callers click
        ' only cells that are on screen.
        WizardDriver.MouseClick(grid, grid.GetCellDisplayRectangle(column, row, False))
    End Sub

    <Fact>
    Public Sub ModifierGroupIsMadeByTickingTwoButtons()
        ' Each test passes its own name to Start, and the concept and data it needs are built on
        ' the root that Start returns.
        Dim root = WizardDriver.Start("MonoModifierGroup")
        Dim concept = WizardDriver.NewConcept(root, "Modifier concept")
        ' Two buttons are saved with the Modifier type before the wizard opens. They are the two
        ' rows, 0 and 1, that the test later ticks in the search results.
        For Each name As String In {"Bacon", "Extra cheese"}
            Dim button = concept.CreateButton(name)
            button.ButtonType = Cyvofen.MELVAVEL.DataObjects.Button.ButtonTypes.Modifier
            button.Save(True)
        Next

        WizardDriver.Run(New ModifierGroupWizardCommand("LaunchModifierGroupWizardAdd", root),
            Sub(w)
                ' The create-blank path, then the name and description, then two Next clicks bring
                ' the wizard to the page that holds the dgvSearchResults grid.
                w.Click("cmdCreateBlank")
                w.Type("txtName", "Toppings")
                w.Type("txtDescription", "Burger toppings")
                w.Next()
                w.Next()
                Dim grid = w.Find(Of DataGridView)("dgvSearchResults")
                For Each row As Integer In {0, 1}
                    ' Each row is made current and its Select cell is then clicked with real mouse
                    ' messages. The tick therefore goes through the grid's own click handling, not
                    ' through a value set in code.
                    grid.CurrentCell = grid.Rows(row).Cells("Select")
                    ClickCell(grid, row, grid.Columns("Select").Index)
                Next
                ' The information label reports the number of ticked rows, so two clicks that each
                ' registered give the count 2.
                Assert.Equal("You have selected 2 buttons.", w.Find(Of Control)("lblInformation").Text)
                w.Next()
                Assert.IsType(Of ModifierGroupDesignModifierScreen)(w.Page)
                ' The captions on the modifier screen are sorted before they are compared, so the
                ' order in which the page lays out its buttons does not affect the result.
                Assert.Equal({"Bacon", "Extra cheese"}, w.Find(Of Control)("flpModifierScreen").Controls.Cast(Of Control)().Select(Function(c) c.Text).OrderBy(Function(t) t).ToArray())
                w.Next()
                w.Next()
                w.Next()
                w.Click("cmdSave")
            End Sub)

        ' Success is read from the database. The join counts the button rows that were stored
        ' under the group named Toppings.
        Assert.Equal(2, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.ModifierGroups.Buttons] b INNER JOIN [MELVAVEL.ModifierGroups] g ON g.ModifierGroupId = b.ModifierGroupId WHERE g.ModifierGroupName = @p0", "Toppings"))
    End Sub

    <Fact>
    Public Sub DiscountTierTicksAreSavedAfterTheMajorCategoryIsChanged()
        Dim root = WizardDriver.Start("MonoDiscountTier")
        Dim concept = WizardDriver.NewConcept(root, "Discount concept")
        Dim drinks = concept.CreateMajorCategory("Drinks", 2, 0, 0)
        ' The new categories are added to their parent collections by hand, and only then is the
        ' major category saved.
        concept.MajorCategories.Add(drinks)
        Dim soda = drinks.CreateMinorCategory("Soda", 2, 0, 0)
        drinks.MinorCategories.Add(soda)
        drinks.Save(True)
        Dim tier = concept.CreateDiscountTier("Staff", True)
        tier.Description = "Staff"
        tier.Save(True)
        ' The session starts the page in modify mode on the saved tier and passes the concept and
        ' tier under the keys the page reads.
        Dim session As New Hashtable From {{"ConceptRef", concept}, {"DiscountTierRef", tier}, {"WizardMode", WizardUtilities.WizardMode.WizardModify}}

        WizardDriver.Run(GetType(DiscountTierEnterDiscountLevels), session,
            Sub(w)
                w.Next()
                ' Setting SelectedIndex changes the major category the way a user's pick would.
                ' The tick below is made after this change, which is the case the test name
                ' covers.
                w.Find(Of ComboBox)("cmbMajorCategory").SelectedIndex = 1
                Dim grid = w.Find(Of DataGridView)("dgvDiscountMinor")
                ' Column 4 of row 0 is addressed by position rather than by name. The assertion
                ' expects this tick to be stored as DiscountNumber 1 with DiscountAllowed set for
                ' Soda.
                ClickCell(grid, 0, 4)
                ' EndEdit commits the value still held in the edited cell before Next leaves the
                ' page.
                grid.EndEdit()
                w.Next()
                w.Click("cmdSaveChangesYes")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.DiscountTiers.MinorCategory.Discounts] WHERE DiscountTierId = @p0 AND MinorCategoryId = @p1 AND DiscountNumber = 1 AND DiscountAllowed = 1", tier.ID, soda.ID))
    End Sub

    <Fact>
    Public Sub DiscountLevelSelectedByItsRowHeaderAndDeletedWithTheDeleteKeyIsNotSaved()
        Dim root = WizardDriver.Start("MonoDeleteKey")
        Dim concept = WizardDriver.NewConcept(root, "Delete key concept")

        ' No WizardMode is put in this session. The tier comes straight from CreateDiscountTier
        ' and is not saved beforehand.
        WizardDriver.Run(GetType(DiscountTierEnterDiscountLevels), New Hashtable From {{"ConceptRef", concept}, {"DiscountTierRef", concept.CreateDiscountTier("Staff", True)}},
            Sub(w)
                Dim grid = w.Find(Of DataGridView)("dgvDiscountType")
                For Each name In {"Employee", "Manager"}
                    ' NewRowIndex is read again on each pass. Once Enter commits Employee, the new
                    ' row has moved down one, so Manager goes into the next free row.
                    ClickCell(grid, grid.NewRowIndex, 1)
                    TypeInCell(grid, name, Keys.Enter)
                Next
                ' Column index -1 gives the rectangle of row 0's header, so this click selects the
                ' whole Employee row, which is what the Delete key then acts on.
                WizardDriver.MouseClick(grid, grid.GetCellDisplayRectangle(-1, 0, False))
                WizardDriver.Key(grid, Keys.Delete)
                w.Next()
                w.Next()
                w.Click("cmdSaveChangesYes")
            End Sub)

        ' The expected pair {0, 1} means Employee, the deleted row, is not stored and Manager is
        ' stored once under the Staff tier.
        Assert.Equal({0, 1}, {"Employee", "Manager"}.Select(Function(name) WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.DiscountTiers.DiscountLevels] l INNER JOIN [MELVAVEL.DiscountTiers] t ON t.DiscountTierId = l.DiscountTierId WHERE t.DiscountTierName = @p0 AND l.DiscountLevelName = @p1", "Staff", name)))
    End Sub

    <Fact>
    Public Sub GlobalItemRowsTypedWithEnterAreSavedOnceADuplicateNumberIsCorrected()
        RunGlobalItemList("MonoGlobalItem",
            Sub(grid)
                ' Each array holds name, description, number and alternate number. Both rows carry
                ' number 301, so the second one is a duplicate until it is corrected below.
                For Each item In {({"Ribeye", "12oz ribeye steak", "301", "31"}), ({"Sirloin", "10oz sirloin", "301", "32"})}
                    ClickCell(grid, grid.NewRowIndex, grid.Columns("GlobalItemName").Index)
                    For Each value In item
                        ' Is compares references, so Enter goes only after the element that is the
                        ' array's last one, the alternate number. Every other value ends with Tab
                        ' to move to the next cell.
                        TypeInCell(grid, value, If(value Is item.Last, Keys.Enter, Keys.Tab))
                    Next
                Next
                ' The Sirloin row is found by its name cell rather than by index. Calling Equals
                ' on the literal also copes with the new row, whose cell value is Nothing, without
                ' throwing.
                ClickCell(grid, grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) "Sirloin".Equals(r.Cells("GlobalItemName").Value)).Index, grid.Columns("GlobalItemNumber").Index)
                ' Changing Sirloin's number from 301 to 302 removes the duplicate. The assertion
                ' expects both rows, Ribeye as 301 and Sirloin as 302, to be stored.
                TypeInCell(grid, "302", Keys.Enter)
            End Sub)

        Assert.Equal(2, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Globals.Items] WHERE (GlobalItemName = @p0 AND GlobalItemNumber = 301) OR (GlobalItemName = @p1 AND GlobalItemNumber = 302)", "Ribeye", "Sirloin"))
    End Sub

    <Fact>
    Public Sub GlobalItemsTypedIntoTheNewRowAfterEnterAndAfterClickingAnotherRowAreSaved()
        RunGlobalItemList("MonoGlobalItemNewRow",
            Sub(grid)
                ' The new row is clicked only once. After that, Enter followed by Home carries
                ' typing into the next new row.
                ClickCell(grid, grid.NewRowIndex, grid.Columns("GlobalItemName").Index)
                For Each item In {({"Ribeye", "12oz ribeye steak", "301"}), ({"Sirloin", "10oz sirloin", "302"})}
                    TypeInCell(grid, item(0), Keys.Tab)
                    TypeInCell(grid, item(1), Keys.Tab)
                    TypeInCell(grid, item(2), Keys.Enter)
                    ' Enter moves the current cell down into the new row in the same column, and
                    ' Home brings it back to the first cell, so the next name goes into the first
                    ' column.
                    WizardDriver.Key(grid, Keys.Home)
                Next
                ' Clicking a committed row and then the new row again covers typing that resumes
                ' after focus has moved to another row.
                ClickCell(grid, 0, grid.Columns("GlobalItemNumber").Index)
                ClickCell(grid, grid.NewRowIndex, grid.Columns("GlobalItemName").Index)
                ' The third row ends on Tab with no Enter, so it is still uncommitted in the grid
                ' when the visit saves. The assertion expects it stored all the same.
                For Each value In {"Tbone", "16oz t-bone", "303"}
                    TypeInCell(grid, value, Keys.Tab)
                Next
            End Sub)

        Assert.Equal(3, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Globals.Items] WHERE GlobalItemNumber IN (301, 302, 303)"))
    End Sub

    <Fact>
    Public Sub GlobalItemNumberTypedAfterASearchIsSavedWithTheNextCell()
        RunGlobalItemList("MonoGlobalItemSearch",
            Sub(grid)
                ClickCell(grid, grid.NewRowIndex, grid.Columns("GlobalItemName").Index)
                For Each value In {"Ribeye", "12oz ribeye steak", "301"}
                    TypeInCell(grid, value, Keys.Tab)
                Next
                ' The search box is found on the grid's parent, the page that holds both controls.
                Dim search = WizardDriver.Find(Of TextBox)(grid.Parent, "txtSearchWords")
                ' The search text is set and then cleared, as a user would search and clear the
                ' search, before row 0's number is edited.
                search.Text = "Rib"
                search.Text = ""
                ClickCell(grid, 0, grid.Columns("GlobalItemNumber").Index)
                ' The number 305 is ended with Tab and the alternate 31 with Enter. The assertion
                ' looks for both values together on one stored row.
                TypeInCell(grid, "305", Keys.Tab)
                TypeInCell(grid, "31", Keys.Enter)
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Globals.Items] WHERE GlobalItemNumber = 305 AND GlobalItemAlternateNumber = 31"))
    End Sub

    <Fact>
    Public Sub GlobalItemRowDeletedFromItsContextMenuIsNotSaved()
        RunGlobalItemList("MonoGlobalItemDelete",
            Sub(grid)
                ClickCell(grid, grid.NewRowIndex, grid.Columns("GlobalItemName").Index)
                ' Only the first row's number ends with Enter followed by Home. The second row,
                ' Sirloin, ends on Tab, so it is still being entered when its context menu is
                ' used.
                For Each value In {"Ribeye", "12oz ribeye steak", "301", "Sirloin", "10oz sirloin", "302"}
                    TypeInCell(grid, value, If(value = "301", Keys.Enter, Keys.Tab))
                    If value = "301" Then WizardDriver.Key(grid, Keys.Home)
                Next
                ' Row 1 is the Sirloin row. The assertion expects its number 302 not to be stored.
                DeleteFromContextMenu(grid, 1)
            End Sub)

        Assert.Equal(0, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Globals.Items] WHERE GlobalItemNumber = 302"))
    End Sub

    <Fact>
    Public Sub GlobalItemRowTypedInACancelledVisitIsSavedOnceItsNumberIsTypedOnTheNextVisit()
        RunGlobalItemList("MonoGlobalItemReopen",
            Sub(grid)
                ClickCell(grid, grid.NewRowIndex, grid.Columns("GlobalItemName").Index)
                ' The second row gets a name and a description but no number, and the first visit
                ' ends without saving.
                For Each value In {"Ribeye", "12oz ribeye steak", "301", "Flat", "8oz flat iron"}
                    TypeInCell(grid, value, If(value = "301", Keys.Enter, Keys.Tab))
                    If value = "301" Then WizardDriver.Key(grid, Keys.Home)
                Next
            End Sub,
            Sub(grid)
                ' On the second visit, row 1 is the Flat row. Typing its number 330 is expected to
                ' let it be stored with that number.
                ClickCell(grid, 1, grid.Columns("GlobalItemNumber").Index)
                TypeInCell(grid, "330", Keys.Enter)
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Globals.Items] WHERE GlobalItemName = @p0 AND GlobalItemNumber = 330", "Flat"))
    End Sub

    <Fact>
    Public Sub GlobalItemFirstRowEditedOnTheNextVisitIsSavedOnceEnterGoesIntoTheNewRow()
        RunGlobalItemList("MonoGlobalItemFirstRow",
            Sub(grid) TypeRows(grid, "Ribeye", "12oz ribeye steak", "301"),
            Sub(grid)
                ' The stored row's description is edited on the second visit, and Enter moves the
                ' current cell down into the new row.
                ClickCell(grid, 0, grid.Columns("GlobalItemDescription").Index)
                TypeInCell(grid, "14oz ribeye steak", Keys.Enter)
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Globals.Items] WHERE GlobalItemDescription = @p0", "14oz ribeye steak"))
    End Sub

    <Fact>
    Public Sub GlobalItemNumberOfARowAboveTheLastIsChanged()
        RunGlobalItemList("MonoGlobalItemRenumber",
            Sub(grid)
                TypeRows(grid, "Ribeye", "12oz ribeye steak", "301", "Sirloin", "10oz sirloin", "302")
                ' Row 0 is the Ribeye row, above the Sirloin row that was typed last. Only its
                ' number changes, from 301 to 311.
                ClickCell(grid, 0, grid.Columns("GlobalItemNumber").Index)
                TypeInCell(grid, "311", Keys.Enter)
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Globals.Items] WHERE GlobalItemName = @p0 AND GlobalItemNumber = 311", "Ribeye"))
    End Sub

    <Fact>
    Public Sub GlobalItemLastRowDeletedFromItsContextMenuOnTheNextVisitIsNotSaved()
        RunGlobalItemList("MonoGlobalItemDeleteLast",
            Sub(grid) TypeRows(grid, "Ribeye", "12oz ribeye steak", "301", "Sirloin", "10oz sirloin", "302"),
            Sub(grid) DeleteFromContextMenu(grid, 1))

        ' Row 1 is deleted on the second visit, and exactly one of the numbers 301 and 302 is
        ' expected in the table afterwards.
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Globals.Items] WHERE GlobalItemNumber IN (301, 302)"))
    End Sub

    <Fact>
    Public Sub GlobalItemRowCompletedAfterAFailedNextIsSaved()
        RunGlobalItemList("MonoGlobalItemFailedNext",
            Sub(grid)
                ClickCell(grid, grid.NewRowIndex, grid.Columns("GlobalItemName").Index)
                ' Only the name is typed. The bare Tab key that follows skips the description
                ' cell, leaving it empty when 301 is entered.
                TypeInCell(grid, "Ribeye", Keys.Tab)
                WizardDriver.Key(grid, Keys.Tab)
                TypeInCell(grid, "301", Keys.Enter)
                ' Next is pressed with the mouse while the description is empty. The steps then go
                ' on on the same page, which is the failed Next of the test name.
                WizardDriver.MouseNext(grid.FindForm())
                ClickCell(grid, 0, grid.Columns("GlobalItemDescription").Index)
                ' Filling in the description after the failed Next completes the row. The
                ' assertion expects name and description stored together.
                TypeInCell(grid, "12oz ribeye steak", Keys.Enter)
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Globals.Items] WHERE GlobalItemName = @p0 AND GlobalItemDescription = @p1", "Ribeye", "12oz ribeye steak"))
    End Sub

    <Fact>
    Public Sub GlobalItemCurrentCellDeletedFromItsContextMenuLeavesTheRowMovingUpAsTyped()
        RunGlobalItemList("MonoGlobalItemDeleteCurrent",
            Sub(grid)
                TypeRows(grid, "Ribeye", "12oz ribeye steak", "301", "Sirloin", "10oz sirloin", "302")
                ' Row 0's name cell is made current before that same row is deleted through its
                ' context menu.
                ClickCell(grid, 0, grid.Columns("GlobalItemName").Index)
                DeleteFromContextMenu(grid, 0)
                ' After the delete, row 0 is the former Sirloin row, and clicking into it follows
                ' the row that moved up.
                ClickCell(grid, 0, grid.Columns("GlobalItemDescription").Index)
            End Sub)

        ' The condition matches either Ribeye's number 301 or Sirloin stored as 302. A count of 1
        ' means Ribeye is gone and Sirloin is kept as typed.
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Globals.Items] WHERE GlobalItemNumber = 301 OR (GlobalItemName = @p0 AND GlobalItemNumber = 302)", "Sirloin"))
    End Sub

    <Fact>
    Public Sub GlobalItemHalfVisibleBottomRowIsTheOneDeletedFromItsContextMenu()
        Dim bottom As Integer
        RunGlobalItemList("MonoGlobalItemDeleteBottom",
            Sub(grid)
                ' SelectMany flattens 11 triples into 33 values, such as Item301, Item 301 and
                ' 301, so TypeRows types rows numbered 301 to 311.
                TypeRows(grid, Enumerable.Range(301, 11).SelectMany(Function(n) {"Item" & n, "Item " & n, CStr(n)}).ToArray())
                ' Ctrl+Home moves to the first cell and scrolls to the top, so the displayed row
                ' positions match the row indexes.
                WizardDriver.Key(grid, Keys.Control Or Keys.Home)
                ' DisplayedRowCount(True) also counts a row that is only partly shown, so
                ' subtracting 1 gives the index of the bottom row on screen, half visible or not.
                bottom = grid.DisplayedRowCount(True) - 1
                DeleteFromContextMenu(grid, bottom)
            End Sub)

        ' The numbers 301 to 311 sum to 3366, and the deleted row held 301 plus its index. For
        ' example, bottom 7 removes 308 and leaves 3058.
        Assert.Equal(Enumerable.Range(301, 11).Sum() - (301 + bottom), WizardDriver.Count("SELECT SUM(GlobalItemNumber) FROM [MELVAVEL.Globals.Items]"))
    End Sub

    <Fact>
    Public Sub GlobalItemRowsDeletedWithTheDeleteKeyKeepAStoredItemAndDropATypedOne()
        Dim concept = GlobalItemConcept("MonoGlobalItemDeleteKey")
        ' Burger is saved before the list is opened, so it is a stored item, while Fries is only
        ' typed in.
        Dim burger As New GlobalItem With {.Name = "Burger", .Description = "Burger", .Number = 100}
        burger.Save(True)

        RunGlobalItemList(concept,
            Sub(grid)
                TypeRows(grid, "Fries", "French fries", "301")
                ' The header of row 0 and then the header of row 1 is clicked, with Delete after
                ' each. The assertion expects Burger to remain stored and Fries to be gone.
                For Each row In {0, 1}
                    WizardDriver.MouseClick(grid, grid.GetCellDisplayRectangle(-1, row, False))
                    WizardDriver.Key(grid, Keys.Delete)
                Next
            End Sub)

        Assert.Equal({1, 0}, {"Burger", "Fries"}.Select(Function(name) WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Globals.Items] WHERE GlobalItemName = @p0", name)))
    End Sub

    <Fact>
    Public Sub GlobalItemRowHiddenByASearchIsSaved()
        RunGlobalItemList("MonoGlobalItemHidden",
            Sub(grid)
                TypeRows(grid, "Ribeye", "12oz ribeye steak", "301", "Sirloin", "10oz sirloin", "302")
                ' The search text Rib leaves only Ribeye matching. The assertion expects the
                ' Sirloin row to be saved while the search hides it.
                WizardDriver.Find(Of TextBox)(grid.Parent, "txtSearchWords").Text = "Rib"
            End Sub)

        Assert.Equal(2, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Globals.Items] WHERE GlobalItemNumber IN (301, 302)"))
    End Sub

    <Fact>
    Public Sub GlobalItemsTypedInAddModeAreSaved()
        ' This test opens GlobalItemEnterMultiple directly in add mode rather than going through
        ' the item wizard's manage button.
        WizardDriver.Run(GetType(GlobalItemEnterMultiple), New Hashtable From {{"ConceptRef", GlobalItemConcept("MonoGlobalItemAdd")}, {"WizardMode", WizardUtilities.WizardMode.WizardAdd}},
            Sub(w)
                TypeRows(w.Find(Of DataGridView)("dgvGlobalItems"), "Ribeye", "12oz ribeye steak", "301")
                w.Next()
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Globals.Items] WHERE GlobalItemName = @p0 AND GlobalItemNumber = 301", "Ribeye"))
    End Sub

    <Fact>
    Public Sub GlobalItemRowWhoseNumberWasRefusedIsDeletedAndTheOthersAreSaved()
        ' The same scenario runs twice, once deleting row 1 from its context menu and once through
        ' its row header and the Delete key.
        For Each delete As Action(Of DataGridView) In {Sub(grid) DeleteFromContextMenu(grid, 1),
                Sub(grid)
                    WizardDriver.MouseClick(grid, grid.GetCellDisplayRectangle(-1, 1, False))
                    WizardDriver.Key(grid, Keys.Delete)
                End Sub}
            RunGlobalItemList("MonoGlobalItemRefusedDeleted",
                Sub(grid)
                    ' Both rows get number 301, so one of them is refused. Setting and then
                    ' clearing the search 301 runs the list through a search before the delete.
                    TypeRows(grid, "Ribeye", "12oz ribeye steak", "301", "Sirloin", "10oz sirloin", "301")
                    Dim search = WizardDriver.Find(Of TextBox)(grid.Parent, "txtSearchWords")
                    search.Text = "301"
                    search.Text = ""
                    delete(grid)
                End Sub)

            ' In both passes, Ribeye under 301 is expected exactly once after the Sirloin row is
            ' deleted.
            Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Globals.Items] WHERE GlobalItemName = @p0 AND GlobalItemNumber = 301", "Ribeye"))
        Next
    End Sub

    <Fact>
    Public Sub GlobalItemsImportedFromACsvFileIntoTheManagedListAreSaved()
        ' Each CSV line holds name, description, number and alternate number. The count of 3
        ' includes the stored Burger under 100 next to the two imported items.
        RunGlobalItemList(BurgerConcept("MonoGlobalItemCsv"), Sub(grid) ImportCsv(grid, "Ribeye,12oz ribeye steak,301,31", "Sirloin,10oz sirloin,302,32"))

        Assert.Equal(3, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Globals.Items] WHERE GlobalItemNumber IN (100, 301, 302)"))
    End Sub

    <Fact>
    Public Sub GlobalItemsImportedFromACsvFileWithAnEmptyOrNonNumericAlternateNumberAreSavedWithoutOne()
        ' The second line ends with an empty alternate number and the third has the text none. All
        ' three items are still expected to be stored.
        RunGlobalItemList(BurgerConcept("MonoGlobalItemCsvBlank"), Sub(grid) ImportCsv(grid, "Ribeye,12oz ribeye steak,301,31", "Sirloin,10oz sirloin,302,", "Tbone,16oz t-bone,303,none"))

        Assert.Equal(3, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Globals.Items] WHERE GlobalItemNumber IN (301, 302, 303)"))
    End Sub

    <Fact>
    Public Sub GlobalItemNameAndDescriptionChangedOnAStoredItemAreSaved()
        RunGlobalItemList(BurgerConcept("MonoGlobalItemRename"),
            Sub(grid)
                ' Row 0 holds the stored Burger. Its name and description are changed, and the
                ' assertion checks that number 100 is kept.
                ClickCell(grid, 0, grid.Columns("GlobalItemName").Index)
                TypeInCell(grid, "Cheeseburger", Keys.Tab)
                TypeInCell(grid, "Burger with cheese", Keys.Enter)
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Globals.Items] WHERE GlobalItemName = @p0 AND GlobalItemDescription = @p1 AND GlobalItemNumber = 100", "Cheeseburger", "Burger with cheese"))
    End Sub

    ''' <summary>Opens the global item list of a new concept from the item wizard once for each visit and runs the visit's steps on its grid; each visit but the last is cancelled, the last goes on and saves.</summary>
    Private Shared Sub RunGlobalItemList(ByVal database As String, ByVal ParamArray visits() As Action(Of DataGridView))
        ' The string overload builds a fresh concept from the database name and hands the visits
        ' to the concept overload.
        RunGlobalItemList(GlobalItemConcept(database), visits)
    End Sub

    ''' <summary>A new concept, in a new database, whose global item numbers may go up to 1000.</summary>
    Private Shared Function GlobalItemConcept(ByVal database As String) As Concept
        Dim concept = WizardDriver.NewConcept(WizardDriver.Start(database), "Global concept")
        ' The breakpoint is set on the object only and is not saved here. Every number these tests
        ' type, up to 330, falls under it.
        concept.InventoryBreakpoint = 1000
        Return concept
    End Function

    ''' <summary>A new concept, as above, with the global item Burger stored under number 100.</summary>
    Private Shared Function BurgerConcept(ByVal database As String) As Concept
        Dim concept = GlobalItemConcept(database)
        ' The item is built on its own rather than through the concept, and it is saved before any
        ' wizard opens.
        Dim burger As New GlobalItem With {.Name = "Burger", .Description = "Burger", .Number = 100}
        burger.Save(True)
        Return concept
    End Function

    ''' <summary>Opens the concept's global item list from the item wizard once for each visit, as the overload above does.</summary>
    Private Shared Sub RunGlobalItemList(ByVal concept As Concept, ByVal ParamArray visits() As Action(Of DataGridView))
        For Each steps In visits
            ' Each visit runs its own wizard, starting from the ItemSelectAction page, with the
            ' concept as the only session entry.
            WizardDriver.Run(GetType(ItemSelectAction), New Hashtable From {{"ConceptRef", concept}},
                Sub(w)
                    w.Click("cmdManageGlobalItemList")
                    steps(w.Find(Of DataGridView)("dgvGlobalItems"))
                    ' IsNot compares delegate references. With two visits, the first one returns
                    ' here without Next or Save, and only the last one goes on to save.
                    If steps IsNot visits.Last Then Return
                    w.Next()
                    w.Click("cmdSave")
                End Sub)
        Next
    End Sub

    ''' <summary>Clicks the new row and types rows of name, description and number: Tab after each cell, Enter and Home after each row.</summary>
    Private Shared Sub TypeRows(ByVal grid As DataGridView, ByVal ParamArray values() As String)
        ClickCell(grid, grid.NewRowIndex, grid.Columns("GlobalItemName").Index)
        For i As Integer = 0 To values.Length - 1
            ' Index i Mod 3 = 2 is each row's number cell. With six values, Enter and Home follow
            ' indexes 2 and 5, and every other value is followed by Tab.
            TypeInCell(grid, values(i), If(i Mod 3 = 2, Keys.Enter, Keys.Tab))
            If i Mod 3 = 2 Then WizardDriver.Key(grid, Keys.Home)
        Next
    End Sub

    ''' <summary>Imports a CSV file of the lines given into the grid's page, as its import link does with the file picked.</summary>
    Private Shared Sub ImportCsv(ByVal grid As DataGridView, ByVal ParamArray lines() As String)
        ' GetTempFileName creates an empty file and returns its path, and WriteAllLines then
        ' overwrites that file with one line per argument.
        Dim file As String = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(file, lines)
        ' The non-public instance method ProcessCsvFile is found by reflection on the grid's
        ' parent page and given the file path. If it throws, the exception arrives wrapped in a
        ' TargetInvocationException.
        grid.Parent.GetType().GetMethod("ProcessCsvFile", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid.Parent, New Object() {file})
        IO.File.Delete(file)
    End Sub

    ''' <summary>Right-clicks a row and picks Delete on its context menu, with the keys in the menu's own message loop.</summary>
    Private Shared Sub DeleteFromContextMenu(ByVal grid As DataGridView, ByVal row As Integer)
        ' The Using block disposes the timer once the click returns.
        Using menu As New Timer With {.Interval = 50}
            AddHandler menu.Tick, Sub()
                                      ' The timer is stopped first so that its tick runs only
                                      ' once.
                                      menu.Stop()
                                      ' Down followed by Enter chooses the first entry of the
                                      ' menu.
                                      WizardDriver.Key(grid, Keys.Down)
                                      WizardDriver.Key(grid, Keys.Enter)
                                  End Sub
            ' The timer is started before the right-click, so its tick can fire while the menu is
            ' open.
            menu.Start()
            WizardDriver.MouseClick(grid, grid.GetCellDisplayRectangle(grid.Columns("GlobalItemName").Index, row, False), True)
        End Using
    End Sub

    ''' <summary>Types a value into the current cell's editing control, as a key press starts its edit, and ends it with a key.</summary>
    Private Shared Sub TypeInCell(ByVal grid As DataGridView, ByVal value As String, ByVal key As Keys)
        ' BeginEdit(True) starts editing with the cell's text selected, so the Text set next
        ' replaces the cell's content rather than adding to it.
        grid.BeginEdit(True)
        grid.EditingControl.Text = value
        ' The ending key goes to the editing control, so Tab or Enter both commits the value and
        ' moves the current cell, as it does for a user.
        WizardDriver.Key(grid.EditingControl, key)
    End Sub

    <Fact>
    Public Sub DiscountTierPickedInASiteCellByMouseIsSavedAndAnEditWithoutAPickKeepsTheTier()
        Dim concept As Concept = Nothing, site As Site = Nothing
        ' Discount tiers are used as the tier type here. The site is put on tiers(0), named First,
        ' through its DiscountTierID.
        Dim tiers = TwoTiersAndASite("ComboDiscountTier", Function(c, name) c.CreateDiscountTier(name, True), Sub(s, t) s.DiscountTierID = t.ID, concept, site)
        ' The tiers are reloaded so the session can take the concept's own instance of the first
        ' tier by its ID.
        concept.LoadDiscountTiers(False)
        Dim session As New Hashtable From {{"ConceptRef", concept}, {"DiscountTierRef", concept.DiscountTiers(tiers(0).ID)}, {"ViewSubscriptionPage", True}}

        WizardDriver.Run(GetType(DiscountTierSiteSubscription), session,
            Sub(w)
                Dim grid = w.Find(Of DataGridView)("dgvSites")
                ' The site starts on First, which shows as the combo cell's formatted value.
                Assert.Equal("First", grid.Rows(0).Cells("cboDiscountTier").FormattedValue)
                ' Index -1 opens the cell for an edit without picking an entry. The next assertion
                ' checks that the cell still holds the first tier's ID.
                w.Pick("dgvSites", "cboDiscountTier", -1)
                Assert.Equal(tiers(0).ID, grid.Rows(0).Cells("cboDiscountTier").Value)
                w.Pick("dgvSites", "cboDiscountTier", EntryIndex(grid, "cboDiscountTier", "Second"))
                w.Next()
                w.Click("cmdSaveChangesYes")
            End Sub)

        ' The assertion expects the site stored with the second tier, the one picked by mouse.
        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Sites] WHERE SiteId = @p0 AND DiscountTierId = @p1", site.ID, tiers(1).ID))
    End Sub

    <Fact>
    Public Sub NextIsRefusedWhileASiteIsPickedBackOntoTheDiscountTierBeingTurnedOff()
        Dim concept As Concept = Nothing, site As Site = Nothing
        Dim tiers = TwoTiersAndASite("BackDiscountTier", Function(c, name) c.CreateDiscountTier(name, True), Sub(s, t) s.DiscountTierID = t.ID, concept, site)
        concept.LoadDiscountTiers(False)
        Dim session As New Hashtable From {{"ConceptRef", concept}, {"DiscountTierRef", concept.DiscountTiers(tiers(0).ID)}, {"ViewSubscriptionPage", False}}

        WizardDriver.Run(GetType(DiscountTierSiteSubscription), session,
            Sub(w)
                Dim grid = w.Find(Of DataGridView)("dgvSites")
                ' The site is moved to Second and then picked back to First, the tier being turned
                ' off, before Next is tried.
                w.Pick("dgvSites", "cboDiscountTier", EntryIndex(grid, "cboDiscountTier", "Second"))
                w.Pick("dgvSites", "cboDiscountTier", EntryIndex(grid, "cboDiscountTier", "First"))
                WizardDriver.MouseNext(w.Wizard)
                ' Next is refused, so the wizard is expected to stay on the site subscription
                ' page.
                Assert.IsType(Of DiscountTierSiteSubscription)(w.Page)
            End Sub)
    End Sub

    <Fact>
    Public Sub SourceTierPickedByMouseAfterAnEmptyCellIsLeftWithoutAPickMovesTheItemsPrices()
        Dim root = WizardDriver.Start("ComboMoveItems")
        Dim concept = WizardDriver.NewConcept(root, "Move concept")
        ' The item gets its prices from PricedItem, and the assertion later expects one of them,
        ' 5.5, under the Uptown tier.
        Dim item = WizardDriver.PricedItem(concept, "Burger", 101)
        Dim target = concept.CreatePriceTierGroup("Target")
        target.Save(True)
        ' Uptown is appended to the saved group and the group is saved again, so the tier has an
        ' ID that the assertion can use.
        Dim uptown = target.AppendPriceTier("Uptown")
        target.Save(True)
        concept.LoadPriceTierGroups(False)
        Dim session As New Hashtable From {{"ConceptRef", concept}, {"PriceTierGroupRef", concept.PriceTierGroups(target.ID)}}

        WizardDriver.Run(GetType(PriceTierChangeItemPriceTierGroup), session,
            Sub(w)
                w.Find(Of ComboBox)("cmbMinorCategory").SelectedIndex = 0
                ' Leaving the source cell without a pick is expected to leave DBNull in column 1
                ' of row 0, which the next line checks.
                w.Pick("dgvPriceTierGroupAssignments", "clmnSourcePriceTier", -1)
                Assert.Equal(DBNull.Value, w.Find(Of DataGridView)("dgvPriceTierGroupAssignments").Rows(0).Cells(1).Value)
                w.Pick("dgvPriceTierGroupAssignments", "clmnSourcePriceTier", 0)
                Using confirm As New Timer With {.Interval = 50}
                    ' The tick polls every 50 ms. The last open form is searched for a button
                    ' captioned Yes, and the timer keeps running until one is found.
                    AddHandler confirm.Tick, Sub()
                                                 Dim yes = System.Windows.Forms.Application.OpenForms.Cast(Of Form)().Last().Controls.OfType(Of System.Windows.Forms.Button)().FirstOrDefault(Function(b) b.Text = "Yes")
                                                 ' In a single-line If, both statements after the
                                                 ' colon belong to Then, so the timer stops only when
                                                 ' it clicks Yes.
                                                 If yes IsNot Nothing Then confirm.Stop() : WizardDriver.MouseClick(yes, yes.ClientRectangle)
                                             End Sub
                    confirm.Start()
                    w.Click("cmdSaveChangesYes")
                End Using
                ' The test waits until the wizard's DialogResult is OK, after the confirmation has
                ' been answered, before the database is read.
                WizardDriver.WaitFor(Function() w.Wizard.DialogResult = DialogResult.OK)
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Items.Prices] WHERE ItemId = @p0 AND PriceTierId = @p1 AND ItemPrice = 5.5", item.ID, uptown.ID))
    End Sub

    <Fact>
    Public Sub TaxRateTierPickedByMouseInASiteCellThatEditsOnEnterIsSavedAsTheTierIsTurnedOff()
        Dim site As Site = Nothing, tiers As TaxRateTier() = Nothing
        Dim session = TaxRateTierTurnOff("ComboTaxRateTier", site, tiers)

        WizardDriver.Run(GetType(TaxRateTierSiteSubscription), session,
            Sub(w)
                ' The site is moved from First to Second by mouse before Next and the turn-off
                ' button.
                w.Pick("dgvSites", "cboTaxRateTier", EntryIndex(w.Find(Of DataGridView)("dgvSites"), "cboTaxRateTier", "Second"))
                w.Next()
                w.Click("cmdTurnTaxRateTierOnOff")
            End Sub)

        Assert.Equal(1, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.Sites] WHERE SiteId = @p0 AND TaxRateTierId = @p1", site.ID, tiers(1).ID))
    End Sub

    <Fact>
    Public Sub NextIsRefusedWhileASiteIsLeftOnTheTaxRateTierBeingTurnedOff()
        ' Passing Nothing to the ByRef parameters makes VB use temporaries, so the site and tiers
        ' filled in are thrown away.
        Dim session = TaxRateTierTurnOff("LeftTaxRateTier", Nothing, Nothing)

        WizardDriver.Run(GetType(TaxRateTierSiteSubscription), session,
            Sub(w)
                ' The site is left on the first tier, the one being turned off. Next is expected
                ' to be refused with the error text read below.
                w.Pick("dgvSites", "cboTaxRateTier", -1)
                WizardDriver.MouseNext(w.Wizard)
                Assert.IsType(Of TaxRateTierSiteSubscription)(w.Page)
                Assert.Equal("* You must reassign all subscribers to another tax rate tier", w.Find(Of Label)("lblErrorMessage").Text.Trim())
            End Sub)
    End Sub

    ''' <summary>Two tax rate tiers and a site on the first (TwoTiersAndASite); the session of the first tier's turn-off site page.</summary>
    Private Shared Function TaxRateTierTurnOff(ByVal database As String, ByRef site As Site, ByRef tiers As TaxRateTier()) As Hashtable
        Dim concept As Concept = Nothing
        ' Tax rate tiers are used as the tier type, and the site is put on tiers(0) through its
        ' TaxRateTierID.
        tiers = TwoTiersAndASite(database, Function(c, name) c.CreateTaxRateTier(name, True), Sub(s, t) s.TaxRateTierID = t.ID, concept, site)
        ' The tiers are reloaded so the session holds the concept's own instance of the first
        ' tier.
        concept.LoadTaxRateTiers(False)
        Return New Hashtable From {{"ConceptRef", concept}, {"TaxRateTierRef", concept.TaxRateTiers(tiers(0).ID)}, {"ViewSubscriptionPage", False}}
    End Function

    ''' <summary>A new concept with two saved tiers, First and Second, made by create, and a saved site that subscribe puts on the first; the concept's sites are read again.</summary>
    Private Shared Function TwoTiersAndASite(Of TTier)(ByVal database As String, ByVal create As Func(Of Concept, String, TTier), ByVal subscribe As Action(Of Site, TTier), ByRef concept As Concept, ByRef site As Site) As TTier()
        Dim owner = WizardDriver.NewConcept(WizardDriver.Start(database), "Combo concept")
        ' The First tier is created before Second, so tiers(0) is First and tiers(1) is Second.
        Dim tiers = {"First", "Second"}.Select(Function(name) create(owner, name)).ToArray()
        ' TTier has no constraint, so each tier is typed As Object and Save is called late-bound
        ' at run time.
        For Each tier As Object In tiers
            tier.Save(True)
        Next
        site = WizardDriver.NewSite(owner)
        ' The site is subscribed before it is saved, so the first tier is stored with the site.
        subscribe(site, tiers(0))
        site.Save(True)
        owner.LoadSites(False)
        ' The ByRef concept is set only after all the saves and reloads have succeeded.
        concept = owner
        Return tiers
    End Function

    ''' <summary>The index of the entry named in a grid's combo column.</summary>
    Private Shared Function EntryIndex(ByVal grid As DataGridView, ByVal column As String, ByVal name As String) As Integer
        ' Each combo item's Name is read late-bound. FindIndex returns -1 when no entry has that
        ' name, the same index the tests pass to Pick for an edit without a pick.
        Return CType(grid.Columns(column), DataGridViewComboBoxColumn).Items.Cast(Of Object)().ToList().FindIndex(Function(entry) entry.Name = name)
    End Function

End Class
