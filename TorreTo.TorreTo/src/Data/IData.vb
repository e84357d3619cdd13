Imports System
Imports System.Data
Imports System.Data.Common
Imports Microsoft.VisualBasic

Namespace Data

    ''' <summary>
    ''' Generic database retrieval component
    ''' </summary>
    Public Interface IData

        ''' <summary>
        ''' Executes a T-SQL query
        ''' </summary>
        ''' <param name="Query">Query to execute</param>
        ''' <returns>A datatable containing records resulting from the query</returns>
        Function GetDataTable(ByVal Query As String) As DataTable

        ''' <summary>
        ''' Returns a single record from the database
        ''' </summary>
        ''' <param name="Query">The query to execute</param>
        ''' <returns>The first datarow resulting from the query</returns>
        Function GetDataRow(ByVal Query As String) As DataRow

        ''' <summary>
        ''' Retrieves a single piece of data from the database
        ''' </summary>
        ''' <param name="Query">Query used to retrieve the information</param>
        ''' <returns>The first item in the database</returns>
        ''' <remarks>Uses just the first item in the datahandler to retrieve the information.</remarks>
        Function GetDataValue(ByVal Query As String) As Object

        ''' <summary>
        ''' Executes a series of T-SQL statements
        ''' </summary>
        ''' <param name="Expression">One or more query/command to run against the database</param>
        ''' <returns>The number of rows affected by the query</returns>
        Function ExecuteNonQuery(ByVal Expression As String) As Integer

        ''' <summary>
        ''' Performs a simple query against a database
        ''' </summary>
        ''' <param name="Table">Table to query</param>
        ''' <param name="Fields">Fields to retrieve</param>
        ''' <param name="Where">Expression used to filter the query</param>
        ''' <param name="OrderBy">Expression used to sort the query</param>
        ''' <returns>A datatable containing records resulting from the query</returns>
        Function SimpleQuery(ByVal Table As String, Optional ByVal Fields() As String = Nothing, Optional ByVal Where As String = "", Optional ByVal OrderBy As String = "") As DataTable

        ''' <summary>
        ''' Performs a simple update query against a database
        ''' </summary>
        ''' <param name="Table">Table to update</param>
        ''' <param name="Fields">Fields the values correspond to</param>
        ''' <param name="Values">Values to update</param>
        ''' <param name="Where">Expression used to filter the update</param>
        ''' <returns>True if the record(s) was/were updated</returns>
        Function SimpleUpdate(ByVal Table As String, ByVal Fields() As String, ByVal Values() As String, Optional ByVal Where As String = "") As Boolean

        ''' <summary>
        ''' Performs a simple delete query against a database
        ''' </summary>
        ''' <param name="Table">Table to perform the deletion on</param>
        ''' <param name="Where">Expression used to filter the deletion</param>
        ''' <returns>True if the record(s) was/were deleted</returns>
        Function SimpleDelete(ByVal Table As String, Optional ByVal Where As String = "") As Boolean

        ''' <summary>
        ''' Performs a simple insert query against a database
        ''' </summary>
        ''' <param name="Table">Table to perform the insertion on</param>
        ''' <param name="Fields">The fields that the values correspond to</param>
        ''' <param name="Values">Values to insert</param>
        ''' <returns>True if the record(s) was/were inserted</returns>
        Function SimpleInsert(ByVal Table As String, ByVal Fields() As String, ByVal Values() As String) As Boolean

        ''' <summary>
        ''' Returns a connection to the database object
        ''' </summary>
        ''' <returns>A DbConnection object</returns>
        ReadOnly Property Connection() As System.Data.Common.DbConnection

        ''' <summary>
        ''' Allows the retrieval and setting of the connection string
        ''' </summary>
        Property ConnectionString() As String

        ''' <summary>
        ''' Allows the retrieval of the database type
        ''' </summary>
        ReadOnly Property Database() As Datahandler.Databases

    End Interface

End Namespace
