Imports TorreTo.TorreTo.Data
Imports TorreTo.TorreTo.File

Public Class UtilityTests
    <Fact>
    Public Sub DelimitedStreamReaderSplitsEachLineThenReportsEof()
        Dim path As String = System.IO.Path.GetTempFileName()
        System.IO.File.WriteAllText(path, "Burger,Grilled,101,9101" & vbCrLf & "Fries,Salted,102,9102" & vbCrLf)
        Dim reader As New DelimitedStreamReader(path, ","c)
        Try
            Assert.True(reader.ReadLine())
            Assert.Equal(New String() {"Burger", "Grilled", "101", "9101"}, reader.Columns)
            Assert.True(reader.ReadLine())
            Assert.Equal("102", reader.Columns(2))
            Assert.False(reader.EOF)
            Assert.False(reader.ReadLine())
            Assert.True(reader.EOF)
        Finally
            reader.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub DatahandlerPicksPluginAndRefusesUnsupportedTypesAndEmptyWhere()
        Assert.Equal(Datahandler.Databases.MSAccess, New Datahandler(Datahandler.Databases.Odbc).Database)
        Using handler As New Datahandler(Datahandler.Databases.SqlServer)
            handler.ConnectionString = "Server=127.0.0.1,1;Database=None;User ID=sa;Password=sa;"
            Assert.Equal(Datahandler.Databases.MSSQL2005, handler.Database)
            Assert.False(handler.SimpleDelete("tblRocketClients"))
            Assert.False(handler.SimpleUpdate("tblRocketClients", {"MasterDataPath"}, {"x"}))
        End Using
        Dim ex = Assert.Throws(Of TorreTo.TorreTo.Exceptions.GenericException)(Function() New Datahandler(Datahandler.Databases.MYSQL))
        Assert.Contains("MYSQL", ex.Message)
    End Sub
End Class
