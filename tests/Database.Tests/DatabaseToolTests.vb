Imports System.Data.SqlClient

Public Class DatabaseToolTests
    <Fact>
    Public Sub CreatesTablesAndProceduresAndKeepsDataOnSecondRun()
        ' Each run gets a freshly created database. A concept row is inserted before the tool runs
        ' so the test can check that running the tool over an existing schema keeps that data.
        Dim cs As String = TestDatabase.Create("DatabaseToolTests")
        Dim name As String = Guid.NewGuid().ToString()
        Using cn As New SqlConnection(cs)
            cn.Open()
            Using cmd As New SqlCommand("INSERT INTO [MELVAVEL.Concepts] (ConceptName) VALUES (@Name)", cn)
                cmd.Parameters.AddWithValue("@Name", name)
                cmd.ExecuteNonQuery()
            End Using
        End Using

        ' Zero is the tool's success exit code. The unreachable-server test below expects -1.
        Assert.Equal(0, TestDatabase.RunTool(cs))

        Using cn As New SqlConnection(cs)
            cn.Open()
            Dim concepts As New DataTable
            Using da As New SqlDataAdapter("SELECT ConceptId, ConceptName, CreatedDate FROM [MELVAVEL.Concepts] WHERE ConceptName = @Name", cn)
                da.SelectCommand.Parameters.AddWithValue("@Name", name)
                da.Fill(concepts)
            End Using
            ' The insert gave only ConceptName, so exactly one matching row, a non-empty ConceptId
            ' and a Date in CreatedDate show the table fills these itself and the row survived the
            ' run.
            Assert.Equal(1, concepts.Rows.Count)
            Assert.NotEqual(Guid.Empty, CType(concepts.Rows(0)("ConceptId"), Guid))
            Assert.IsType(Of Date)(concepts.Rows(0)("CreatedDate"))

            Dim items As New DataSet
            Using cmd As New SqlCommand("[MELVAVEL.GetItemsWithPrices]", cn)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.AddWithValue("@ConceptId", concepts.Rows(0)("ConceptId"))
                cmd.Parameters.AddWithValue("@IncludeDisabledItems", True)
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(items)
                End Using
            End Using
            ' With disabled items included, the procedure returns two result sets, and the first
            ' carries each item's major category name.
            Assert.Equal(2, items.Tables.Count)
            Assert.True(items.Tables(0).Columns.Contains("MajorCategoryName"))
        End Using
    End Sub

    <Fact>
    Public Sub CreatesDatabaseWhoseNameHoldsTheBatchSeparatorLetters()
        ' The name ends in GO, the letters of the batch separator. The test passes as long as
        ' Create does not throw.
        TestDatabase.Create("NCM_CHICAGO")
    End Sub

    <Fact>
    Public Sub UnreachableServerGivesExitCodeMinusOne()
        ' Port 1 on the loopback address has no server listening, and the three-second timeout
        ' keeps the failure quick.
        Assert.Equal(-1, TestDatabase.RunTool("Server=127.0.0.1,1;Database=Nowhere;User ID=sa;Password=sa;Connect Timeout=3"))
    End Sub
End Class
