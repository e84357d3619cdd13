''' <summary>
''' Creates a fresh database on the SQL Server stand-in through part NCM.Database's tool, run in-process.
''' </summary>
Public Class TestDatabase
    Public Shared ReadOnly Property Server As String
        Get
            Dim port As String = Environment.GetEnvironmentVariable("SQLSERVER_PORT")
            Return "127.0.0.1," & If(String.IsNullOrEmpty(port), "1433", port)
        End Get
    End Property

    ''' <summary>Runs NCM.Database's Main for database <paramref name="name"/>; returns its connection string.</summary>
    Public Shared Function Create(name As String) As String
        Dim connectionString As String = String.Format("Server={0};Database={1};User ID=sa;Password=sa", Server, name)
        Dim exitCode As Integer = RunTool(connectionString)
        If exitCode <> 0 Then Throw New InvalidOperationException("NCM.Database failed with exit code " & exitCode)
        Return connectionString
    End Function

    ''' <summary>Runs the tool's Main with the connection string as its argument; returns the exit code.</summary>
    Public Shared Function RunTool(connectionString As String) As Integer
        Dim entry As Reflection.MethodInfo = Reflection.Assembly.Load("NCM.Database").EntryPoint
        Return CInt(entry.Invoke(Nothing, New Object() {New String() {connectionString}}))
    End Function
End Class
