Imports CyvoFen.MELVAVEL.Wizards

''' <summary>
''' The wizard's buttons and keys as Mono delivers a user's mouse clicks and key presses.
''' </summary>
Public Class WizardFocusAndKeyTests

    <Fact>
    Public Sub NextWithAPendingGridEditKeepsItAndTheNextGridTakesTheFirstClick()
        Dim root = WizardDriver.Start("FocusNext")
        Dim concept = WizardDriver.NewConcept(root, "Focus concept")

        WizardDriver.Run(GetType(ConceptEnterPriceLevels), New Hashtable From {{"ConceptRef", concept}},
            Sub(w)
                Dim levels = w.Find(Of DataGridView)("dgvPriceLevels")
                ' Column 1 of the grid's new row, so the typed name starts a row that is not yet
                ' committed.
                levels.CurrentCell = levels.Rows(levels.NewRowIndex).Cells(1)
                levels.BeginEdit(True)
                ' Setting the editing control's text leaves the edit pending, not committed, when
                ' Next is clicked.
                levels.EditingControl.Text = "Happy hour"
                WizardDriver.MouseNext(w.Wizard)
                Dim costCenters = w.Find(Of DataGridView)("dgvCostCenters")
                ' Clicking cell (1, 0) tests that the first click alone gives the next page's grid
                ' focus.
                WizardDriver.MouseClick(costCenters, costCenters.GetCellDisplayRectangle(1, 0, False))
                Assert.True(costCenters.Focused)
            End Sub)

        ' Checked after Run returns: the pending edit must have been saved as the level at index
        ' 1.
        Assert.Equal("Happy hour", concept.PriceLevels(1).Name)
    End Sub

    <Fact>
    Public Sub EscapeInAnOpenComboBoxListLeavesTheWizardOpen()
        Dim root = WizardDriver.Start("EscapeCombo")
        Dim concept = WizardDriver.NewConcept(root, "Escape concept")

        WizardDriver.Run(GetType(ConceptEnterMinorCategories), New Hashtable From {{"ConceptRef", concept}},
            Sub(w)
                Dim majors = w.Find(Of ComboBox)("cmbMajorCategory")
                ' Focus comes first so the Escape key is sent to the combo box, as a user's press
                ' would be.
                majors.Focus()
                majors.DroppedDown = True
                WizardDriver.Key(majors, Keys.Escape)
                Assert.False(majors.DroppedDown)
                ' DialogResult None means Escape only closed the list and did not cancel the
                ' wizard.
                Assert.Equal(DialogResult.None, w.Wizard.DialogResult)
            End Sub)
    End Sub

End Class
