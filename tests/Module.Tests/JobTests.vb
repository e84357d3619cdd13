''' <summary>The module's jobs, behind the licence check (see Behind).</summary>
Public Class JobTests

    ''' <summary>Concept "Alpha" from the list the concept service holds now.</summary>
    Private Shared Function Alpha() As Concept
        ' Single throws if Alpha is missing or listed twice.
        Return Concept.Concepts.Single(Function(c) c.Name = "Alpha")
    End Function

    ''' <summary>The module's page of Tools › Options, as the shell holds it.</summary>
    Private Shared Function OptionsPage() As MELVAVELOptions
        ' The shell keeps its option pages in the private field m_Options, so reflection is the
        ' way to reach the same page instance.
        Dim options = GetType(TorreTo.Shell.Office2007Shell).GetField("m_Options", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' Exactly one MELVAVELOptions page must be among them.
        Return CType(options.GetValue(Behind.Shell), IEnumerable).OfType(Of MELVAVELOptions).Single()
    End Function

    <Fact>
    Public Sub SetActiveConceptStoresTheChoiceAndShowsIt()
        Behind.Concepts.CurrentConcept = Alpha()
        Dim menu As ToolStripMenuItem = Behind.Menu("Set Active Concept")
        ' The protected OnDropDownShow is called so the submenu fills with concepts as when it
        ' opens.
        Behind.Raise(menu, "OnDropDownShow", EventArgs.Empty)
        menu.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Beta").PerformClick()
        Assert.Equal("Beta", Behind.Concepts.CurrentConcept.Name)
        ' The setting holds 1 for Beta and, below, 0 for Alpha, not the name.
        Assert.Equal("1", TorreTo.Shell.Common.Settings.Load("CurrentConcept").Rows(0)(0).ToString)
        Assert.Contains("Active Concept: Beta", Behind.Find(Of StatusStrip)(Behind.Shell).Items.Cast(Of ToolStripItem).Select(Function(i) i.Text))

        ' Setting CurrentConcept in code stores the choice too, not only the menu click, and
        ' leaves Alpha active again.
        Behind.Concepts.CurrentConcept = Alpha()
        Assert.Equal("0", TorreTo.Shell.Common.Settings.Load("CurrentConcept").Rows(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub NavTreeMinorCategoryShowsItsItems()
        Behind.Concepts.CurrentConcept = Alpha()
        Dim pane As ConceptNavPane = Behind.Find(Of ConceptNavPane)(Behind.Shell)
        Dim tree As TreeView = CType(pane.Controls.Find("tvConcept", True)(0), TreeView)
        ' Nodes(key) looks children up by Name: the first project, then Items, Food and Burgers.
        Dim burgers As TreeNode = tree.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Projects").Nodes(0).Nodes("Items").Nodes("Food").Nodes("Burgers")
        ' The protected OnNodeMouseClick runs the tree's click handling as a left click would.
        Behind.Raise(tree, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(burgers, MouseButtons.Left, 1, 0, 0))
        Assert.Equal("Burger", Behind.View("MELVAVEL.ItemListView").Items.Cast(Of ListViewItem).Single().Text)
    End Sub

    <Fact>
    Public Sub ListViewsShowTheirRows()
        Behind.Concepts.CurrentConcept = Alpha()
        Dim project As String = Seed.Project.ID.ToString
        ' The list commands take IDs as strings; the button list also takes a button type.
        Behind.Execute("SmartPart.ShowButtonList", project, DataObjects.Button.ButtonTypes.MenuItem)
        Assert.Equal(1, Behind.View("MELVAVEL.ButtonListView").Items.Count)
        Behind.Execute("SmartPart.ShowCouponList", project)
        Assert.Equal(1, Behind.View("MELVAVEL.CouponListView").Items.Count)
        Behind.Execute("SmartPart.ShowItemListForPriceTierGroup", Seed.Item.PriceTierGroupId.ToString)
        Assert.Equal(1, Behind.View("MELVAVEL.ItemListViewForPriceTierGroup").Items.Count)
        ' The price tier list needs both the tier and its price tier group.
        Behind.Execute("SmartPart.ShowItemListForPriceTier", Seed.Tier.ID.ToString, Seed.Item.PriceTierGroupId.ToString)
        Assert.Equal("Burger", Behind.View("MELVAVEL.ItemListViewForPriceTier").Items.Cast(Of ListViewItem).Single().Text)
        Behind.Execute("SmartPart.ShowItemListForItemTag", Seed.TagType.ID.ToString, Seed.Tag.ID.ToString)
        Assert.Equal(1, Behind.View("MELVAVEL.ItemListViewForItemTags").Items.Count)
    End Sub

    <Fact>
    Public Sub OptionsPageSavesTheActiveConcept()
        Behind.Concepts.CurrentConcept = Alpha()
        Dim page As MELVAVELOptions = OptionsPage()
        Using host As New Form
            host.Controls.Add(page)
            host.Show()
            page.Controls.Find("txtDeploymentHistoryUrl", True)(0).Text = "http://127.0.0.1/history"
            page.Save()
            ' The page is taken off the host before the host is disposed, because disposing a form
            ' disposes its child controls and the page belongs to the shell.
            host.Controls.Remove(page)
        End Using
        ' Reloading from the database makes the assert read the stored URL, not the object in
        ' memory.
        Concept.LoadConcepts()
        Assert.Equal("http://127.0.0.1/history", Alpha().DeploymentHistoryUrl)
    End Sub

    <Fact>
    Public Sub DatabaseMaintenanceRecordsEachTaskOnce()
        Behind.Concepts.CurrentConcept = Alpha()
        Dim concept As Concept = Behind.Concepts.CurrentConcept
        For run As Integer = 1 To 2
            ' Yes, Yes and OK answer the dialogs maintenance opens, in that order, by button text.
            Using answers As New Dialogs("Yes", "Yes", "OK")
                Behind.Menu("Perform Database Maintenance").PerformClick()
                ' Seen holds dialog titles, so one titled Success must have appeared.
                Assert.Contains("Success", answers.Seen)
            End Using
            concept.LoadConceptMaintenanceRecords()
            ' Run twice with the same six numbers, so a second run records no task again; the sort
            ' is on strings, which is why "4465" comes before "481".
            Assert.Equal({"107", "134", "183", "227", "4465", "481"}, concept.ConceptMaintenanceRecords.Select(Function(r) r.TestTrackNumber.ToString).OrderBy(Function(n) n))
        Next
    End Sub

    <Fact>
    Public Sub ItemMaintenanceSavesATypedNumberRefusingADuplicate()
        Dim beta As Concept = Behind.Concepts.Concepts.Single(Function(c) c.Name = "Beta")
        ' Beta gets two items numbered 301 and 302.
        For Each number As Integer In {301, 302}
            Dim item As Item = beta.CreateItem("Item " & number)
            item.Name = "Item " & number
            item.Number = number
            item.Save(True)
        Next
        Behind.Concepts.CurrentConcept = beta
        Dim refused As String = Nothing
        ' Inside the maintenance dialog, row 1's number is set to 301, a duplicate, then to 303;
        ' the final numbers 301 and 303 show row 1 held 302.
        Dim edit As Func(Of Form, Boolean) =
            Function(f)
                Dim grid As DataGridView = CType(f.Controls.Find("dgvItems", True)(0), DataGridView)
                For Each number As String In {"301", "303"}
                    ' The current cell is set first because BeginEdit edits the current cell.
                    grid.CurrentCell = grid.Rows(1).Cells("Number")
                    Assert.True(grid.BeginEdit(True))
                    grid.EditingControl.Text = number
                    ' EndEdit commits the typed text to the cell before OK is clicked.
                    grid.EndEdit()
                    Dialogs.FindButton(f, "OK").PerformClick()
                    ' The message is kept from the first OK only, the refused duplicate; the 303
                    ' pass is accepted.
                    If refused Is Nothing Then refused = f.Controls.Find("lblErrorMessage", True)(0).Text
                Next
                ' Returning True removes this answer from the queue.
                Return True
            End Function
        Using answers As New Dialogs(edit)
            Behind.Menu("Item Maintenance").PerformClick()
        End Using
        Assert.Equal("Validation failed: duplicate inventory numbers exist.", refused)
        ' Reloading from the database shows what was saved: 302 became 303.
        beta.LoadItems(False)
        Assert.Equal({301, 303}, beta.Items.Select(Function(i) i.Number).OrderBy(Function(n) n))
    End Sub

    <Fact>
    Public Sub StartupChecklistOpensFromGoMenuAndRunsTheTaskCommand()
        Behind.Concepts.CurrentConcept = Alpha()
        Dim startup As StartupSmartPart = CType(Behind.Root.SmartParts("MELVAVEL.StartupSmartPart"), StartupSmartPart)
        Behind.Menu("Change Management Startup").PerformClick()
        ' The startup smart part already exists; the menu must place it in a parent.
        Assert.NotNull(startup.Parent)
        Dim tasks As ListView = CType(startup.Controls.Find("lvTasks", True)(0), ListView)
        Dim item As ListViewItem = tasks.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Create Items")
        Assert.Equal("2. Define What You Sell", item.Group.Header)
        item.Selected = True
        Using answers As New Dialogs()
            ' Clicking with a task selected runs its command; the answer-less Dialogs closes the
            ' one dialog it opens.
            Behind.Raise(tasks, "OnClick", EventArgs.Empty)
            Assert.Equal(1, answers.Seen.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ItemPriceImportSavesTheCsvPricesAndLogsEachChange()
        Behind.Concepts.CurrentConcept = Alpha()
        Dim csv As String = Path.Combine(Path.GetTempPath(), "ModuleTestsPrices" & Guid.NewGuid().ToString("N") & ".csv")
        File.WriteAllText(csv, "PriceTierId,PriceTierName,POSiItemNum,ItemName,Price1,Price2,Price3,Price4,Price5,Price6,Price7,Price8,Price9,Price10" & vbCrLf &
                               Seed.Tier.ID.ToString & ",North," & Seed.Item.Number & ",""Burger, grilled"",7.25,0,0,0,0,0,0,0,0,0" & vbCrLf)
        Dim reason As Func(Of Form, Boolean) =
            Function(f)
                ' Picks the first reason in the list, then confirms.
                CType(f.Controls.Find("cmbReason", True)(0), ComboBox).SelectedIndex = 0
                Dialogs.FindButton(f, "OK").PerformClick()
                Return True
            End Function
        ' The answers match the import's dialogs in turn: OK, the reason form, OK.
        Using answers As New Dialogs("OK", reason, "OK"), import As New Wizards.ImportItemPrices With {.CurrentConcept = Behind.Concepts.CurrentConcept, .CsvFileFolderPath = csv}
            import.ShowDialog()
            Assert.Equal(DialogResult.OK, import.DialogResult)
        End Using
        Dim tracked As DataTable = TorreTo.Data.Authentication.Security.Connection.ExecuteDataTable("SELECT ItemPrice FROM [MELVAVEL.Items.Prices] WHERE PriceTierId = @Tier AND PriceLevelNumber = 1",
                                                                                                New SqlClient.SqlParameter("@Tier", Seed.Tier.ID))
        ' Price level 1 of the seeded tier must now hold the CSV's 7.25.
        Assert.Equal(7.25D, CDec(tracked.Rows(0)(0)))
        Dim log As DataTable = TorreTo.Data.Authentication.Security.Connection.ExecuteDataTable("SELECT Reason, OriginalPrice, NewPrice FROM [MELVAVEL.Items.Prices.ChangeTracking]")
        ' One log row: the first reason, "Cost change", and the price before and after; invariant
        ' culture keeps "." as the separator on any locale.
        Assert.Equal({"Cost change", "6", "7.25"}, log.Rows.Cast(Of DataRow).Single().ItemArray.Select(Function(v) Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)))
    End Sub

    <Fact>
    Public Sub ButtonListShowsAButtonWithoutDescription()
        Behind.Concepts.CurrentConcept = Alpha()
        Dim button As DataObjects.Button = Alpha().CreateButton("Cheese")
        ' A modifier button tied to the seeded item and project, so it shows in the Modifier list.
        button.ButtonType = DataObjects.Button.ButtonTypes.Modifier
        button.ItemID = Seed.Item.ID
        button.Project = Seed.Project
        button.Save(True)
        ' The description is cleared straight in the database after saving, so the list must cope
        ' with a NULL ButtonDescription.
        TorreTo.Data.Authentication.Security.Connection.ExecuteScalar("UPDATE [MELVAVEL.Buttons] SET ButtonDescription = NULL WHERE ButtonId = @Id", New SqlClient.SqlParameter("@Id", button.ID))
        Behind.Execute("SmartPart.ShowButtonList", Seed.Project.ID.ToString, DataObjects.Button.ButtonTypes.Modifier)
        ' The row text is the button's name, shown even without a description.
        Assert.Equal("Cheese", Behind.View("MELVAVEL.ButtonListView").Items.Cast(Of ListViewItem).Single().Text)
    End Sub

End Class
