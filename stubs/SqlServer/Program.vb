' Stand-in for Microsoft SQL Server: a small TDS 7.4 server on 127.0.0.1 that answers the part of the
' protocol System.Data.SqlClient uses and hands the T-SQL on to SQLite (one file per database).
' Start: dotnet SqlServer.dll --port 1433 --data <folder>
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Public Module Program

    Public DataFolder As String

    Public Sub Main(args As String())
        Dim port = 1433
        DataFolder = Path.Combine(Path.GetTempPath(), "sqldata")
        For i = 0 To args.Length - 2
            If args(i) = "--port" Then port = Integer.Parse(args(i + 1))
            If args(i) = "--data" Then DataFolder = Path.GetFullPath(args(i + 1))
        Next
        Directory.CreateDirectory(DataFolder)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & port & ", data in " & DataFolder)
        Do
            Dim client = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() RunSession(client)) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub

    Private Sub RunSession(client As TcpClient)
        Try
            Using client
                client.NoDelay = True
                Dim s As New TdsSession(client.GetStream())
                s.Run()
            End Using
        Catch ex As Exception
            Console.Error.WriteLine("session ended: " & ex.Message)
        End Try
    End Sub

End Module
