''' <summary>Tools › Options › Enable Global Item List as on a first start, before any concept is chosen.</summary>
Public Class GlobalItemListTests

    <Fact>
    Public Sub EnablingTheGlobalItemListWithNoConceptChosenIsSaved()
        ' Reading Behind.Shell first runs Behind's shared constructor, which sets up the database
        ' and shell.
        Dim shell As Form = Behind.Shell ' signed in on the seeded database, with its own settings file
        Dim stored As DataTable = TorreTo.Shell.Common.Settings.Load("CurrentConcept")
        ' -1 is stored as the current concept so the page starts with no concept chosen.
        stored.Rows(0)(0) = -1
        TorreTo.Shell.Common.Settings.Save("CurrentConcept", stored)
        ' A new ConceptService, not Behind's, so the page holds no concept already chosen.
        Dim page As New MELVAVELOptions With {.RootWorkItem = New BaseWorkItem With {.CurrentConceptService = New ConceptService}}
        ' Answers the Yes prompt that enabling the list raises during Save.
        Using host As New Form, answers As New Dialogs("Yes")
            host.Controls.Add(page)
            host.Show(shell)
            CType(page.Controls.Find("chkEnableGlobalItemList", True)(0), CheckBox).Checked = True
            page.Save()
        End Using
        ' The seeded item must now be linked to a global item whose number equals the item's
        ' override number.
        Assert.Equal(1, CInt(TorreTo.Data.Authentication.Security.Connection.ExecuteScalar("SELECT COUNT(*) FROM [MELVAVEL.Items] i INNER JOIN [MELVAVEL.Globals.Items] g ON g.GlobalItemId = i.GlobalItemId WHERE i.ItemId = @Item AND g.GlobalItemNumber = i.ItemOverrideNumber",
                                                                                            New SqlClient.SqlParameter("@Item", Seed.Item.ID))))
        ' Concept Alpha must also be stored with the global item list enabled.
        Assert.True(CBool(TorreTo.Data.Authentication.Security.Connection.ExecuteScalar("SELECT ConceptGlobalItemListEnabled FROM [MELVAVEL.Concepts] WHERE ConceptName = 'Alpha'")))
    End Sub
End Class
