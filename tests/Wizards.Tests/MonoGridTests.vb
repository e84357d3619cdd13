Imports System.Reflection
Imports CyvoFen.MELVAVEL
Imports CyvoFen.MELVAVEL.Wizards
Imports Cyvofen.MELVAVEL.DataObjects

''' <summary>
''' Wizard grids driven as Mono drives them for a user: cells clicked with mouse messages, cells
''' edited through the grid's own editing control.
''' </summary>
Public Class MonoGridTests

    ''' <summary>Makes a cell current, then clicks it with a left-button down and up message at its centre.</summary>
    Private Shared Sub ClickCell(ByVal grid As DataGridView, ByVal row As Integer, ByVal column As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(column)
        Dim r As Drawing.Rectangle = grid.GetCellDisplayRectangle(column, row, False)
        Dim lParam As New IntPtr(((r.Y + r.Height \ 2) << 16) Or (r.X + r.Width \ 2))
        Dim wndProc As MethodInfo = GetType(DataGridView).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each message As Integer In {&H201, &H202}
            wndProc.Invoke(grid, New Object() {System.Windows.Forms.Message.Create(grid.Handle, message, New IntPtr(If(message = &H201, 1, 0)), lParam)})
            System.Windows.Forms.Application.DoEvents()
        Next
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
                ClickCell(grid, 0, grid.Columns("Select").Index)
                ClickCell(grid, 1, grid.Columns("Select").Index)
                Assert.Equal("You have selected 2 buttons.", w.Find(Of Control)("lblInformation").Text)
                w.Next()
                w.Next()
                w.Next()
                w.Next()
                w.Click("cmdSave")
            End Sub)

        Assert.Equal(2, WizardDriver.Count("SELECT COUNT(*) FROM [MELVAVEL.ModifierGroups.Buttons] b INNER JOIN [MELVAVEL.ModifierGroups] g ON g.ModifierGroupId = b.ModifierGroupId WHERE g.ModifierGroupName = @p0", "Toppings"))
    End Sub

End Class
