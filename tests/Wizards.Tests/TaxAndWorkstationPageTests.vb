Imports CyvoFen.MELVAVEL.Wizards
Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' Tax tier and workstation pages opened on their own with a session, driven as a user drives them.
''' </summary>
Public Class TaxAndWorkstationPageTests

    ''' <summary>
    ''' A menu numbered 5 and a State tax tier are made, and the menu tax page is opened by itself.
    ''' Ticking the first tax column on row 0 must store tax 1 as on and leave tax 2 off.
    ''' </summary>
    <Fact>
    Public Sub MenuTaxTickedInTheFirstTaxColumnIsStoredOnTheFirstTax()
        Dim concept = WizardDriver.NewConcept(WizardDriver.Start("PagesMenuTax"), "Menu tax concept")
        Dim menu = concept.CreateMenu("Dinner")
        menu.Number = 5
        menu.Save(True)
        Dim tier = concept.CreateTaxTier("State", True)

        ' The page type is passed instead of a command, and the Hashtable supplies the concept,
        ' the tier and the add mode that the page starts from.
        WizardDriver.Run(GetType(TaxTierEnterMenuTaxes), New Hashtable From {{"ConceptRef", concept}, {"TaxTierRef", tier}, {"WizardMode", WizardUtilities.WizardMode.WizardAdd}},
            Sub(w)
                Dim grid = w.Find(Of DataGridView)("dgvMenuTax")
                WizardDriver.MouseClick(grid, grid.GetCellDisplayRectangle(grid.Columns("TaxTier1").Index, 0, False))
                ' The click on the name cell moves the current cell off the check box, which the
                ' grids in these tests need before a tick is committed.
                WizardDriver.MouseClick(grid, grid.GetCellDisplayRectangle(grid.Columns("MenuName").Index, 0, False))
            End Sub)

        Assert.True(tier.GetMenuTax(menu.ID, 1))
        Assert.False(tier.GetMenuTax(menu.ID, 2))
    End Sub

    <Fact>
    Public Sub MinorCategoryTaxPageOpensForAConceptWithNoMajorCategories()
        WizardDriver.Start("PagesNoMajor")
        ' The concept is built with only a name and a description, so the page has no major
        ' categories to list when it opens.
        Dim concept As New Concept With {.Name = "No majors", .Description = "No majors"}
        concept.Save(True)

        WizardDriver.Run(GetType(TaxTierEnterMinorCategoryTaxes), New Hashtable From {{"ConceptRef", concept}, {"TaxTierRef", concept.CreateTaxTier("State", True)}, {"WizardMode", WizardUtilities.WizardMode.WizardAdd}},
            Sub(w) Assert.IsType(Of TaxTierEnterMinorCategoryTaxes)(w.Page))
    End Sub

    <Fact>
    Public Sub MacAddressErasedOnAnUnassignedCardIsCleared()
        Dim concept = WizardDriver.NewConcept(WizardDriver.Start("PagesMacErased"), "Mac concept")
        Dim till = concept.CreateWorkstation("Till 1")
        till.Description = "Front till"
        ' The workstation is never saved, so both the check before typing and the final check read
        ' this object's first card in memory.
        till.Nics.Add(New Nic With {.MacAddress = "00-11-22-33-44-55"})

        WizardDriver.Run(GetType(WorkstationEnterName), New Hashtable From {{"ConceptRef", concept}, {"WorkstationRef", till}, {"WizardMode", WizardUtilities.WizardMode.WizardModify}},
            Sub(w)
                Assert.Equal("00-11-22-33-44-55", w.Find(Of MaskedTextBox)("txtMacAddress").Text)
                ' The masked box is emptied, and Next must still reach the application page.
                w.Type("txtMacAddress", "")
                w.Next()
                Assert.IsType(Of WorkstationSelectApplication)(w.Page)
            End Sub)

        Assert.Equal("", till.Nics(0).MacAddress)
    End Sub

    <Fact>
    Public Sub ApplicationNotTickedIsEditedKeepingTheTicksMadeBefore()
        Dim concept = WizardDriver.NewConcept(WizardDriver.Start("PagesApplicationEdit"), "Application concept")
        For Each name In {"POS", "KDS"}
            Dim app = concept.CreateApplication(name)
            app.Description = name
            app.Save(True)
        Next

        WizardDriver.Run(GetType(WorkstationSelectApplication), New Hashtable From {{"ConceptRef", concept}, {"WorkstationRef", concept.CreateWorkstation("Till 1")}, {"WizardMode", WizardUtilities.WizardMode.WizardAdd}},
            Sub(w)
                Dim grid = w.Find(Of DataGridView)("dgvSearchResults")
                ' rowOf finds a row by its name on every call, rather than caching an index.
                ' Single throws unless exactly one row has that name.
                Dim rowOf = Function(name As String) grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells("ApplicationName").Value.Equals(name)).Index
                Dim click = Sub(column As String) WizardDriver.MouseClick(grid, grid.GetCellDisplayRectangle(grid.Columns(column).Index, rowOf("POS"), False))
                ' Mono's grid makes the box current on the first click, ticks it on the second and commits it on a click beside it.
                click("AssociateApplication") : click("AssociateApplication") : click("ApplicationName")
                ' The nested Run double-clicks the KDS row to open its own wizard, changes KDS's
                ' description and saves, while the outer page stays open.
                WizardDriver.Run(Sub() w.DoubleClick("dgvSearchResults", rowOf("KDS")),
                    Sub(app)
                        app.Type("txtDescription", "Kitchen screens")
                        app.Next()
                        app.Click("cmdSave")
                    End Sub)
                ' The POS tick made before the nested edit must still be there, and KDS, which was
                ' edited but never ticked, must stay unticked.
                Assert.True(CBool(grid.Rows(rowOf("POS")).Cells("AssociateApplication").Value))
                Assert.False(CBool(grid.Rows(rowOf("KDS")).Cells("AssociateApplication").Value))
            End Sub)
    End Sub

    <Fact>
    Public Sub WorkstationSearchFiltersByNameAndListsTheFlagOfEachCard()
        Dim concept = WizardDriver.NewConcept(WizardDriver.Start("PagesWorkstationSearch"), "Workstation concept")
        Dim site = WizardDriver.NewSite(concept)
        For Each name In {"Till 1", "Bar"}
            Dim ws = concept.CreateWorkstation(name)
            ws.Description = name
            ' Each workstation's card A is marked assigned and card B is left unassigned, and each
            ' card's MAC is the workstation name with A or B added.
            ws.Nics.Add(New Nic With {.MacAddress = name & " A", .Assigned = True})
            ws.Nics.Add(New Nic With {.MacAddress = name & " B"})
            ws.Save(True)
        Next

        WizardDriver.Run(GetType(WorkstationSelectWorkstation), New Hashtable From {{"ConceptRef", concept}, {"SiteRef", site}, {"WizardMode", WizardUtilities.WizardMode.WizardModify}},
            Sub(w)
                Dim grid = w.Find(Of DataGridView)("dgvSearchResults")
                w.Type("txtSearchWords", "Bar")
                Assert.Equal({"Bar"}, grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("WorkstationName").Value)))
                ' Y:N reads as card A assigned and then card B not assigned, in the order the
                ' cards were added.
                Assert.Equal("Y:N", grid.Rows(0).Cells("DIFSAssigned").Value)
            End Sub)
    End Sub

End Class
