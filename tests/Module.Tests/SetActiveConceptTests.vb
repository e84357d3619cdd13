''' <summary>Tools › Set Active Concept when the concept list was reloaded after the menu opened.</summary>
Public Class SetActiveConceptTests

    <Fact>
    Public Sub SetActiveConceptFindsThePickAfterTheListReloads()
        Dim menu As ToolStripMenuItem = Behind.Menu("Set Active Concept")
        Behind.Raise(menu, "OnDropDownShow", EventArgs.Empty)
        ' The service reloads the list each time it is read, as reading CurrentConcept with none stored does.
        Assert.Equal(2, Behind.Concepts.Concepts.Count)
        menu.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Beta").PerformClick()
        Assert.Equal("1", TorreTo.Shell.Common.Settings.Load("CurrentConcept").Rows(0)(0).ToString)
    End Sub
End Class
