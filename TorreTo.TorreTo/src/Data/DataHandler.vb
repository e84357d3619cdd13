Option Explicit On
Option Strict On
Namespace Data
    ''' <summary>
    ''' A generic class to implement data access to a variety of different databases. 
    ''' <para>
    ''' TorreTo.TorreTo.Data.Datahandler is suitable for many purposes. If you need to
    ''' plug-in and talk to a MS Access database, Microsoft SQL Server (7.0, 2000, 2005),
    ''' MYSQL TCP networked database, Oracle, a convenient XML file, or a CSV file,
    ''' then TorreTo.TorreTo.Data.Datahandler can achieve it with only a few lines of code to
    ''' get you connected and up and running quickly based on your specific needs.
    ''' </para>
    ''' <para>
    ''' Implementation of all the plug-in's is based on the IData interface, so you do not
    ''' need to know the technical boo-hoo of what the Datahandler implements to talk to
    ''' the various databases.
    ''' </para>
    ''' </summary>
    Public Class Datahandler : Implements IData
        Implements IDisposable

        ''' <summary>
        ''' enumerated list of databases, containing values representing the code for
        ''' the plug-in to use for connecting with them. MYSQL, ORACLE, XML and CSV are
        ''' not yet supported.
        ''' </summary>
        Public Enum Databases
            MSAccess = 1 ' we can't use 0 (zero) as a value for enumerations (results in check in Debug host)
            MSSQL2000 = 2
            ''' <summary>
            ''' The constructor throws for MYSQL, ORACLE, XML and CSV.
            ''' </summary>
            MYSQL = 3
            ORACLE = 4
            MSSQL2005 = 5
            XML = 6
            CSV = 7
            Odbc = MSAccess
            SqlServer = MSSQL2005
        End Enum

#Region " Local Variables, etc"
        ' local reference for the database handler plug-in that we will be
        ' creating, depending on what is specified on Datahandler construction.
        Dim db As IData
#End Region

        ''' <summary>
        ''' Default Constructor
        ''' </summary>
        ''' <param name="DatabaseType">The DatabaseType to connect to. A plug-in will be loaded for that database type</param>
        ''' <remarks>
        ''' <para>
        ''' Datahandler is a connection to a specific database, chosen by passing one of the
        ''' types to the constructor in the form of Databases.databasetype value, for example, to connect with 
        ''' <code>
        ''' Dim strConnection as String = ""
        ''' Dim myDataHandler As New Datahandler(Databases.MSSQL2005)
        ''' </code>
        ''' </para>
        ''' <para>
        ''' Once implemented, setting the connectionstring to the database type via the member
        ''' property is required, before running queries. Additionally, each database type 
        ''' has their own proprietary connectionstring format, which is used to parse the
        ''' connection information by the plug-in into what is needed to connect to the
        ''' datasource.
        ''' </para>
        ''' </remarks>
        Public Sub New(ByVal DatabaseType As Databases)
            ' A value outside the listed cases matches no Case and leaves db as Nothing. Every
            ' member below then fails on that null reference.
            Select Case DatabaseType
                Case Databases.MSAccess
                    db = New Global.TorreTo.TorreTo.Data.Database.MSAccess()

                Case Databases.MSSQL2000
                    db = New Global.TorreTo.TorreTo.Data.Database.MSSQL2000

                Case Databases.MSSQL2005
                    db = New Global.TorreTo.TorreTo.Data.Database.MSSQL2005

                ' These four types are valid enum values but always throw here, so a Datahandler
                ' can only be built for Access or SQL Server.
                Case Databases.MYSQL
                    Throw New Global.TorreTo.TorreTo.Exceptions.GenericException("MYSQL Database Type is not yet supported", "Sub New(DatabaseType = " & DatabaseType.ToString & "  DataHandler.vb")

                Case Databases.ORACLE
                    Throw New Global.TorreTo.TorreTo.Exceptions.GenericException("Oracle Database Type is not yet supported", "Sub New(DatabaseType = " & DatabaseType.ToString & "  DataHandler.vb")

                Case Databases.XML
                    Throw New Global.TorreTo.TorreTo.Exceptions.GenericException("XML Database Type is not yet supported", "Sub New(DatabaseType = " & DatabaseType.ToString & "  DataHandler.vb")

                Case Databases.CSV
                    Throw New Global.TorreTo.TorreTo.Exceptions.GenericException("CSV Database Type is not yet supported", "Sub New(DatabaseType = " & DatabaseType.ToString & "  DataHandler.vb")

            End Select
        End Sub

        ''' <summary>
        ''' The connection string to connect with the selected database. ConnectionString is a delimited string
        ''' </summary>
        ''' <remarks>
        ''' The only implemented delimiter for the values is ;. Once set, you should not need to modify the
        ''' ConnectionString at a later time. The entire connection string should be unique for the database you
        ''' are connecting to. As such, it is not required that you set this datahandler to a new connectionstring
        ''' once you have initially set it in code.
        ''' </remarks>
        Public Property ConnectionString() As String Implements IData.ConnectionString
            Get
                ' Every member forwards to the plug-in chosen in New. The null results,
                ' empty-where refusals and True/False outcomes described in each summary come from
                ' that plug-in, not from this class.
                Return db.ConnectionString
            End Get
            Set(ByVal value As String)
                db.ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Executes a non-scalar query with no parameters against the datasource.
        ''' </summary>
        ''' <param name="Expression"></param>
        ''' <returns></returns>
        Public Function ExecuteNonQuery(ByVal Expression As String) As Integer Implements IData.ExecuteNonQuery
            Return db.ExecuteNonQuery(Expression)
        End Function

        ''' <summary>
        ''' Gets a a data row from the database based on the query passed (i.e. "Select * from mytable where id=1")
        ''' returns nothing when the query does not result in a row being returned
        ''' </summary>
        ''' <param name="query">The select query to run</param>
        ''' <returns>First DataRow in the DataTable generated by the Select query. Returns NULL when no rows were returned from the select query</returns>
        ''' <remarks>Example
        ''' <code>
        ''' Dim dr as DataRow
        ''' DR = datahandler.getDataRow("Select * from myTable where tableid=1")
        ''' If DR Is Nothing Then
        '''     Console.Writeline("No Rows returned from the select query. You are on your own!")
        ''' Else
        '''     Console.Writeline("DataRow was returned. Proceeding.")
        ''' End If
        ''' </code>
        ''' </remarks>
        Public Function GetDataRow(ByVal Query As String) As System.Data.DataRow Implements IData.GetDataRow
            ' Whether Nothing is returned for an empty result is decided by the plug-in; this
            ' class adds no check.
            Return db.GetDataRow(Query)
        End Function

        ''' <summary>
        ''' Gets a Data Table based on the query passed-in (i.e. "Select * from mytable")
        ''' returns nothing when the query does not result in a row being returned. Otherwise,
        ''' returns a DataTable object.
        ''' </summary>
        ''' <param name="Query">The select query to run</param>
        ''' <returns>DataTable generated by the Select query. Returns NULL when no rows were returned from the select query</returns>
        ''' <remarks>Example
        ''' <code>
        ''' Dim dt as DataTable
        ''' DT = datahandler.getDataTable("Select * from myTable where tableid=1")
        ''' If DT.Rows.Count > 0 Then
        '''     ' code to process each row here
        ''' Else
        '''     Console.Writeline("No Rows returned from the select query. You are on your own!")
        ''' End If
        ''' </code>
        ''' </remarks>
        Public Function GetDataTable(ByVal Query As String) As System.Data.DataTable Implements IData.GetDataTable
            Return db.GetDataTable(Query)
        End Function

        ''' <summary>
        ''' Gets a specific value from the database based on the query passed (i.e. "Select myValue from mytable where id=1")
        ''' Throws an exception if more than one row is returned, or more than one column is returned in the row.
        ''' </summary>
        ''' <param name="Query">The select query to run</param>
        ''' <returns>DataValue. This value will not be nothing</returns>
        ''' <remarks>Example
        ''' <code>
        ''' Dim DataValue as String
        ''' Datavalue = datahandler.getDataValue("Select MyValue from myTable where tableid=1")
        ''' </code>
        ''' </remarks>
        Public Function GetDataValue(ByVal Query As String) As Object Implements IData.GetDataValue
            Return db.GetDataValue(Query)
        End Function

        ''' <summary>
        ''' Delete a single row from the specified table
        ''' </summary>
        ''' <param name="Table">The Database we wish to delete from.</param>
        ''' <param name="Where">Key/Value pairs, which describe the where clause of the delete query</param>
        ''' <returns>True (success) / False (Failure)</returns>
        ''' <remarks>
        ''' Expects a where clause key pair - otherwise, nothing will be deleted, and the function will
        ''' return failure. The reason for this is to avoid inadvertent deleting of all data.
        ''' 
        ''' Example:
        ''' <code>
        ''' Dim success As Boolean
        ''' success = Datahandler.SimpleDelete("Users", "UserID = 23")
        ''' </code>
        ''' </remarks>
        Public Function SimpleDelete(ByVal Table As String, Optional ByVal Where As String = "") As Boolean Implements IData.SimpleDelete
            ' An empty Where is passed through unchanged. The guard against deleting every row
            ' exists only if the plug-in applies it.
            Return db.SimpleDelete(Table, Where)
        End Function

        ''' <summary>
        ''' Insert a single row into the specified table
        ''' </summary>
        ''' <param name="Table">The Database we wish to update.</param>
        ''' <param name="Fields">Strings, which describe the fields to be inserted</param>
        ''' <param name="Values">Values, which describe the values to be inserted</param>
        ''' <returns>True (success) / False (Failure)</returns>
        Public Function SimpleInsert(ByVal Table As String, ByVal Fields() As String, ByVal Values() As String) As Boolean Implements IData.SimpleInsert
            Return db.SimpleInsert(Table, Fields, Values)
        End Function

        ''' <summary>
        ''' Select rows from the specified table. Allow control of sort order.
        ''' THINK BEFORE USING CAREFULLY. SOME SELECTS WILL RETURN THOUSANDS OF OBJECTS
        ''' </summary>
        ''' <param name="Table">The Database we wish to select from.</param>
        ''' <param name="Fields">Strings, which describe the fields to be selected (row id=0,userid=1,firstname=2 ...)</param>
        ''' <param name="Where">Key/Value pairs, which describe the where condition of the select query</param>
        ''' <param name="OrderBy">Key/Value pairs, which describe the ORDER-BY condition of the select query</param>
        ''' <returns>DataTable (it will not return nothing, but be empty if no records are queried)</returns>
        ''' <remarks>
        ''' 
        ''' Example:
        ''' <code>
        ''' Dim thisTable as DataTable
        ''' Dim fields() as String = {"UserName", "Password", "LastName"}
        ''' Dim where as String = "UserName = ie.txtUsername.Text"
        ''' Dim orderBy as String = "UserName DESC"
        ''' thisTable = Datahandler.SimpleQuery("Users", fields, where, orderBy)
        ''' If thisTable.Rows.count > 0 Then
        '''    'There is a user with the specified username
        ''' Else
        '''    'Invalid user
        ''' End If
        ''' </code>
        ''' 
        ''' </remarks>
        Public Function SimpleQuery(ByVal Table As String, Optional ByVal Fields() As String = Nothing, Optional ByVal Where As String = "", Optional ByVal OrderBy As String = "") As DataTable Implements IData.SimpleQuery
            Return db.SimpleQuery(Table, Fields, Where, OrderBy)
        End Function

        ''' <summary>
        ''' Update a single row in the specified table with the specified values
        ''' </summary>
        ''' <param name="Table">The Database we wish to update.</param>
        ''' <param name="Fields">String, which describe the fields to be updated</param>
        ''' <param name="Values">String, which describe the values to update the fields with</param>
        ''' <param name="Where">String describes the where condition of the select query</param>
        ''' <returns>True (success) / False (Failure)</returns>
        ''' <remarks>
        ''' Expects a where clause key pair - otherwise, nothing will be updated, and the function will
        ''' return failure. The reason for this is to avoid inadvertent updating of all data
        ''' 
        ''' Example:
        ''' <code>
        ''' Dim success as Boolean
        ''' Dim fields() as String = {"email", "Password", "lastName"}
        ''' Dim values() as String = {ie.txtEMail.Text, ie.txtPassword.Text, ie.txtLastname.Text}
        ''' success = Datahandler.SimpleUpdate("Users", fields, values, "UserName = ie.txtUsername.Text")
        ''' </code>
        ''' </remarks>
        Public Function SimpleUpdate(ByVal Table As String, ByVal Fields() As String, ByVal Values() As String, Optional ByVal Where As String = "") As Boolean Implements IData.SimpleUpdate
            ' As with SimpleDelete, the refusal of an update without a where clause is left to the
            ' plug-in.
            Return db.SimpleUpdate(Table, Fields, Values, Where)
        End Function

        ''' <summary>
        ''' This Proprty returns the type of Database that the Datahandler is working with. See the Datahandler.Databases enumeration
        ''' </summary>
        ''' <remarks>Returns a Datahandler.Databases value</remarks>
        ReadOnly Property Database() As Databases Implements IData.Database
            Get
                Return db.Database
            End Get
        End Property

#Region " IDisposable Support "
        Private disposedValue As Boolean = False        ' To detect redundant calls

        ' IDisposable
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            ' Nothing is released here yet. The flag only makes repeated Dispose calls do no
            ' further work.
            If Not Me.disposedValue Then
                If disposing Then
                End If
            End If
            Me.disposedValue = True
        End Sub

#Region " IDisposable Support "
        ' This code added by Visual Basic to correctly implement the disposable pattern.
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
            Dispose(True)
            ' This keeps the standard pattern, so a finalizer added by a subclass is not run after
            ' Dispose.
            GC.SuppressFinalize(Me)
        End Sub
#End Region
#End Region


        ''' <summary>
        ''' The plug-in's own connection object is returned, so anything the caller does to it, such
        ''' as closing it, also affects this handler.
        ''' </summary>
        Public ReadOnly Property Connection() As System.Data.Common.DbConnection Implements IData.Connection
            Get
                Return db.Connection
            End Get
        End Property

    End Class
End Namespace
