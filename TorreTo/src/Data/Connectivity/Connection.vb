Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Namespace Data.Connectivity

    ''' <summary>
    ''' The database connection of the data objects: runs SQL on SQL Server through
    ''' System.Data.SqlClient. Each call opens its own connection.
    ''' </summary>
    Public Class Connection

        Private Shared ReadOnly ParameterPattern As New Regex("@[A-Za-z0-9_#$@]+")

        ''' <summary>
        ''' Raised with the text of each statement before it runs (the -sqldebug console
        ''' listens here).
        ''' </summary>
        Public Shared Event SqlExecuting(ByVal sender As Object, ByVal Sql As String)

        Private m_ConnectionString As String = String.Empty
        ''' <summary>
        ''' Set on every command by CreateCommand. The unit is seconds, as SqlCommand.CommandTimeout
        ''' takes.
        ''' </summary>
        Private m_CommandTimeOut As Integer = 300

        Public Sub New()
        End Sub

        Public Sub New(ByVal ConnectionString As String)
            ' The parameterless constructor leaves this string empty.
            m_ConnectionString = ConnectionString
        End Sub

        Public ReadOnly Property ConnectionString() As String
            Get
                Return m_ConnectionString
            End Get
        End Property

        Public ReadOnly Property CommandTimeOut() As Integer
            Get
                Return m_CommandTimeOut
            End Get
        End Property

        Public Function ExecuteDataTable(ByVal Sql As String, ByVal ParamArray Parameters() As DbParameter) As DataTable
            Using cn As New SqlConnection(m_ConnectionString)
                Using cmd As SqlCommand = CreateCommand(cn, Nothing, Sql, Parameters)
                    Dim dt As New DataTable()
                    cn.Open()
                    Using da As New SqlDataAdapter(cmd)
                        da.Fill(dt)
                    End Using
                    ' Clearing detaches the caller's parameter objects from this command. A
                    ' SqlParameter can sit in only one collection at a time, so without this step
                    ' the same instances could not be passed to another call.
                    cmd.Parameters.Clear()
                    Return dt
                End Using
            End Using
        End Function

        Public Function ExecuteScalar(ByVal Sql As String, ByVal ParamArray Parameters() As DbParameter) As Object
            Using cn As New SqlConnection(m_ConnectionString)
                Using cmd As SqlCommand = CreateCommand(cn, Nothing, Sql, Parameters)
                    cn.Open()
                    Dim result As Object = cmd.ExecuteScalar()
                    cmd.Parameters.Clear()
                    Return result
                End Using
            End Using
        End Function

        ''' <summary>
        ''' Runs the statements in order in one transaction; each gets the parameters it names.
        ''' Returns False, with everything rolled back, when one fails.
        ''' </summary>
        Public Function ExecuteTransaction(ByVal Queries As IEnumerable(Of String), ByVal ParamArray Parameters() As DbParameter) As Boolean
            Using cn As New SqlConnection(m_ConnectionString)
                Dim tr As SqlTransaction = Nothing
                Try
                    cn.Open()
                    tr = cn.BeginTransaction()
                    For Each q As String In Queries
                        ' Null or empty entries are skipped rather than failing the whole
                        ' transaction.
                        If String.IsNullOrEmpty(q) Then Continue For
                        ' Every statement receives the full parameter array; CreateCommand
                        ' attaches only the ones that statement names.
                        Using cmd As SqlCommand = CreateCommand(cn, tr, q, Parameters)
                            Try
                                cmd.ExecuteNonQuery()
                            Finally
                                ' Runs on failure too, so the parameters are released before
                                ' control leaves for the Catch.
                                cmd.Parameters.Clear()
                            End Try
                        End Using
                    Next
                    ' Reached only when every statement ran; any exception skips the commit.
                    tr.Commit()
                    Return True
                Catch ex As Exception
                    Trace.WriteLine("ExecuteTransaction failed: " & ex.Message)
                    ' Listeners get the failure message as a SQL comment line in the same stream
                    ' as the statements.
                    RaiseEvent SqlExecuting(Me, "-- failed: " & ex.Message)
                    ' tr is still Nothing when opening the connection or beginning the transaction
                    ' failed. An error from Rollback is swallowed, so the method still returns
                    ' False instead of throwing.
                    If tr IsNot Nothing Then
                        Try
                            tr.Rollback()
                        Catch
                        End Try
                    End If
                    Return False
                End Try
            End Using
        End Function

        ''' <summary>
        ''' A command with the parameters whose names occur in the text (first of each name).
        ''' </summary>
        Private Function CreateCommand(ByVal cn As SqlConnection, ByVal tr As SqlTransaction, ByVal Sql As String, ByVal Parameters() As DbParameter) As SqlCommand
            Dim cmd As New SqlCommand(Sql, cn, tr)
            cmd.CommandTimeout = m_CommandTimeOut
            ' With no parameters given, the command carries none, even when its text names some.
            If Parameters IsNot Nothing AndAlso Parameters.Length > 0 Then
                ' Case-insensitive, so "@id" in the text matches a parameter named "@ID".
                Dim used As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                For Each m As Match In ParameterPattern.Matches(Sql)
                    used.Add(m.Value)
                Next
                Dim added As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                For Each p As DbParameter In Parameters
                    If p Is Nothing Then Continue For
                    ' A name without a leading @ is compared as if it had one, so "ID" matches
                    ' "@ID". The parameter object keeps its own name.
                    Dim name As String = If(p.ParameterName.StartsWith("@"), p.ParameterName, "@" & p.ParameterName)
                    ' added.Add returns False for a repeated name, so only the first parameter of
                    ' each name is attached. For example, with two "@ID" parameters, the second is
                    ' ignored.
                    If used.Contains(name) AndAlso added.Add(name) Then cmd.Parameters.Add(p)
                Next
            End If
            ' Raised when the command is built, before it runs, so it fires even for statements
            ' that then fail.
            RaiseEvent SqlExecuting(Me, Sql)
            Return cmd
        End Function

    End Class

End Namespace
