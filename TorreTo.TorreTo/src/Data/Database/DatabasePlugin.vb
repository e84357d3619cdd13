Imports System.Data.Common

Namespace Data.Database
    ''' <summary>
    ''' The work shared by the Datahandler plug-ins: each one supplies its ADO.NET provider.
    ''' </summary>
    Public MustInherit Class DatabasePlugin
        Implements IData

        ''' <summary>
        ''' Starts empty and holds the text that Connection copies onto each newly created
        ''' DbConnection.
        ''' </summary>
        Private _connectionString As String = ""
        ''' <summary>
        ''' Created on first use by Connection and then reused for every later command, until
        ''' ConnectionString is set again.
        ''' </summary>
        Private _connection As DbConnection

        ''' <summary>
        ''' Each subclass returns its provider's factory, and Connection uses it to build the
        ''' DbConnection.
        ''' </summary>
        Protected MustOverride ReadOnly Property Factory() As DbProviderFactory
        ''' <summary>
        ''' Identifies the backend, and Placeholder reads it to choose between positional and named
        ''' parameter markers.
        ''' </summary>
        Public MustOverride ReadOnly Property Database() As Datahandler.Databases Implements IData.Database

        Public Property ConnectionString() As String Implements IData.ConnectionString
            Get
                Return _connectionString
            End Get
            Set(ByVal value As String)
                _connectionString = value
                ' Dropping the cached connection makes the next read of Connection build a new
                ' one, so the new string takes effect.
                _connection = Nothing
            End Set
        End Property

        Public ReadOnly Property Connection() As DbConnection Implements IData.Connection
            Get
                ' The first read creates the connection without opening it, and CreateCommand
                ' opens it when a command needs it.
                If _connection Is Nothing Then
                    _connection = Factory.CreateConnection()
                    _connection.ConnectionString = _connectionString
                End If
                Return _connection
            End Get
        End Property

        Private Function CreateCommand(ByVal Query As String, ByVal Values() As String) As DbCommand
            ' Only commands are disposed by the callers, so the connection stays open and later
            ' calls reuse it.
            If Connection.State <> ConnectionState.Open Then Connection.Open()
            Dim command As DbCommand = Connection.CreateCommand()
            command.CommandText = Query
            If Values IsNot Nothing Then
                For i As Integer = 0 To Values.Length - 1
                    Dim parameter As DbParameter = command.CreateParameter()
                    ' Parameters are named @p0, @p1 and so on in array order, which matches the
                    ' names Placeholder gives for SQL Server. OleDb binds its ? markers by
                    ' position, so with Access the order alone pairs each value with its marker.
                    parameter.ParameterName = "@p" & i
                    ' A Nothing entry becomes DBNull, so the column receives NULL.
                    parameter.Value = If(Values(i), CObj(DBNull.Value))
                    command.Parameters.Add(parameter)
                Next
            End If
            Return command
        End Function

        Private Function Placeholder(ByVal Index As Integer) As String
            ' With index 1, Access gets "?" and both SQL Server plugins get "@p1".
            Return If(Database = Datahandler.Databases.MSAccess, "?", "@p" & Index)
        End Function

        Public Function GetDataTable(ByVal Query As String) As DataTable Implements IData.GetDataTable
            Using command As DbCommand = CreateCommand(Query, Nothing)
                Dim table As New DataTable()
                Using reader As DbDataReader = command.ExecuteReader()
                    ' Load reads every row into the table before the reader and command are
                    ' disposed, so the returned table stays usable.
                    table.Load(reader)
                End Using
                Return table
            End Using
        End Function

        Public Function GetDataRow(ByVal Query As String) As DataRow Implements IData.GetDataRow
            Dim table As DataTable = GetDataTable(Query)
            ' An empty result gives Nothing, and when several rows come back only the first is
            ' returned.
            If table.Rows.Count = 0 Then Return Nothing
            Return table.Rows(0)
        End Function

        Public Function GetDataValue(ByVal Query As String) As Object Implements IData.GetDataValue
            Using command As DbCommand = CreateCommand(Query, Nothing)
                ' ExecuteScalar returns the first column of the first row.
                Return command.ExecuteScalar()
            End Using
        End Function

        Public Function ExecuteNonQuery(ByVal Expression As String) As Integer Implements IData.ExecuteNonQuery
            Using command As DbCommand = CreateCommand(Expression, Nothing)
                Return command.ExecuteNonQuery()
            End Using
        End Function

        Public Function SimpleQuery(ByVal Table As String, Optional ByVal Fields() As String = Nothing, Optional ByVal Where As String = "", Optional ByVal OrderBy As String = "") As DataTable Implements IData.SimpleQuery
            ' Table, Fields, Where and OrderBy are placed in the SQL text exactly as given, and
            ' nothing is bound as a parameter. For example, SimpleQuery("T", Nothing, "A = 1")
            ' builds SELECT * FROM T WHERE A = 1.
            Dim query As String = "SELECT " & If(Fields Is Nothing OrElse Fields.Length = 0, "*", String.Join(", ", Fields)) & " FROM " & Table
            If Where <> "" Then query &= " WHERE " & Where
            If OrderBy <> "" Then query &= " ORDER BY " & OrderBy
            Return GetDataTable(query)
        End Function

        Public Function SimpleUpdate(ByVal Table As String, ByVal Fields() As String, ByVal Values() As String, Optional ByVal Where As String = "") As Boolean Implements IData.SimpleUpdate
            ' An empty Where returns False before any SQL is built or run.
            If Where = "" Then Return False
            Dim assignments As New List(Of String)
            For i As Integer = 0 To Fields.Length - 1
                ' Fields {"Name", "Age"} on SQL Server give "Name = @p0, Age = @p1", and on Access
                ' they give "Name = ?, Age = ?". Values(i) then fills the marker for Fields(i).
                assignments.Add(Fields(i) & " = " & Placeholder(i))
            Next
            Using command As DbCommand = CreateCommand("UPDATE " & Table & " SET " & String.Join(", ", assignments) & " WHERE " & Where, Values)
                ' The result is True only when at least one row matched Where.
                Return command.ExecuteNonQuery() > 0
            End Using
        End Function

        Public Function SimpleDelete(ByVal Table As String, Optional ByVal Where As String = "") As Boolean Implements IData.SimpleDelete
            ' A delete without a Where clause returns False before any SQL is built or run.
            If Where = "" Then Return False
            Return ExecuteNonQuery("DELETE FROM " & Table & " WHERE " & Where) > 0
        End Function

        Public Function SimpleInsert(ByVal Table As String, ByVal Fields() As String, ByVal Values() As String) As Boolean Implements IData.SimpleInsert
            Dim placeholders As New List(Of String)
            For i As Integer = 0 To Fields.Length - 1
                ' Each field gets one marker, so Fields {"A", "B"} with Values {"x", Nothing} on
                ' SQL Server inserts "x" into A and NULL into B through @p0 and @p1.
                placeholders.Add(Placeholder(i))
            Next
            Using command As DbCommand = CreateCommand("INSERT INTO " & Table & " (" & String.Join(", ", Fields) & ") VALUES (" & String.Join(", ", placeholders) & ")", Values)
                Return command.ExecuteNonQuery() > 0
            End Using
        End Function
    End Class

    ''' <summary>
    ''' Microsoft Access (Jet) through OLE DB.
    ''' </summary>
    Public Class MSAccess
        Inherits DatabasePlugin

        Protected Overrides ReadOnly Property Factory() As DbProviderFactory
            Get
                Return System.Data.OleDb.OleDbFactory.Instance
            End Get
        End Property

        Public Overrides ReadOnly Property Database() As Datahandler.Databases
            Get
                Return Datahandler.Databases.MSAccess
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Microsoft SQL Server 2000 through SqlClient.
    ''' </summary>
    Public Class MSSQL2000
        Inherits DatabasePlugin

        Protected Overrides ReadOnly Property Factory() As DbProviderFactory
            Get
                Return System.Data.SqlClient.SqlClientFactory.Instance
            End Get
        End Property

        Public Overrides ReadOnly Property Database() As Datahandler.Databases
            Get
                Return Datahandler.Databases.MSSQL2000
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Microsoft SQL Server 2005 through SqlClient.
    ''' </summary>
    Public Class MSSQL2005
        Inherits MSSQL2000

        ''' <summary>
        ''' Only the Database value differs from MSSQL2000, and the SqlClient factory is inherited
        ''' from it, so named markers are used here too.
        ''' </summary>
        Public Overrides ReadOnly Property Database() As Datahandler.Databases
            Get
                Return Datahandler.Databases.MSSQL2005
            End Get
        End Property
    End Class
End Namespace
