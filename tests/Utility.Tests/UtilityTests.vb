Imports TorreTo.TorreTo.Data
Imports TorreTo.TorreTo.File
Imports System.Collections.Concurrent
Imports System.Net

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

    <Fact>
    Public Sub XmlCreateXPathUnderAMissingParentAddsTheElementWithItsAttributeToTheRoot()
        Using doc As New XML("", "<Menu><Items/></Menu>")
            Assert.True(doc.CreateXPath("Item", "/Menu/Items", "Name", "Burger"))
            Assert.True(doc.CreateXPath("Price", "/Menu/Prices", "Level", "1"))
            Assert.Equal("<Menu><Items><Item Name=""Burger"" /></Items><Price Level=""1"" /></Menu>", doc.ToString())
        End Using
    End Sub

    Private Class MessageClient
        Inherits TorreTo.TorreTo.Web.Client.BaseTCP
        Public ReadOnly Messages As New BlockingCollection(Of String)
        Public Overrides Sub Recieve(ByVal strCommand As String)
            Messages.Add(strCommand)
        End Sub
    End Class

    <Fact>
    Public Sub TcpClientOnAnAcceptedSocketReceivesMessages()
        ' The way a server takes a connection: parameterless client, accepted socket, Initialize.
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Using peer As New Sockets.TcpClient()
            peer.Connect(IPAddress.Loopback, CType(listener.LocalEndpoint, IPEndPoint).Port)
            Dim client As New MessageClient()
            client.Socket = listener.AcceptSocket()
            listener.Stop()
            Try
                client.Initialize()
                Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes("Caf" & ChrW(&HE9) & " Menu" & ChrW(0))
                peer.GetStream().Write(bytes, 0, bytes.Length)
                Dim message As String = Nothing
                Assert.True(client.Messages.TryTake(message, 5000))
                Assert.Equal("Caf" & ChrW(&HE9) & " Menu", message)
            Finally
                client.Disconnect()
            End Try
        End Using
    End Sub

    Private Class DatagramClient
        Inherits TorreTo.TorreTo.Web.Client.BaseUDP
        Public ReadOnly Messages As New BlockingCollection(Of String)
        Public Sub New(ByVal Address As String, ByVal RemotePort As Integer, ByVal LocalPort As Integer)
            MyBase.New(Address, RemotePort, LocalPort)
        End Sub
        Public Overrides Sub Recieve(ByVal strCommand As String)
            Messages.Add(strCommand)
        End Sub
    End Class

    <Fact>
    Public Sub UdpClientSendsToItsPeerAndReceivesTheAnswer()
        Using peer As New Sockets.UdpClient(New IPEndPoint(IPAddress.Loopback, 0))
            peer.Client.ReceiveTimeout = 5000
            Dim client As New DatagramClient("127.0.0.1", CType(peer.Client.LocalEndPoint, IPEndPoint).Port, 0)
            Try
                client.Send("PRICES" & ChrW(0))
                Dim sender As New IPEndPoint(IPAddress.Any, 0)
                Assert.Equal("PRICES" & ChrW(0), System.Text.Encoding.Default.GetString(peer.Receive(sender)))
                Dim answer As Byte() = System.Text.Encoding.Default.GetBytes("OK" & ChrW(0))
                peer.Send(answer, answer.Length, sender)
                Dim message As String = Nothing
                Assert.True(client.Messages.TryTake(message, 5000))
                Assert.Equal("OK", message)
            Finally
                client.Disconnect()
            End Try
        End Using
    End Sub

    Private Class ServedClient
        Inherits TorreTo.TorreTo.Web.Client.BaseTCP
        Public Shared ReadOnly Messages As New BlockingCollection(Of String)
        Public Overrides Sub Recieve(ByVal strCommand As String)
            Messages.Add(strCommand)
        End Sub
    End Class

    Private Class MessageServer
        Inherits TorreTo.TorreTo.Web.Server.BaseTCP
        Public Sub New(ByVal Port As Integer)
            MyBase.New(Port, GetType(ServedClient))
        End Sub
    End Class

    Private Class DatagramServer
        Inherits TorreTo.TorreTo.Web.Server.BaseUDP
        Public ReadOnly Messages As New BlockingCollection(Of String)
        Public Sub New(ByVal Port As Integer)
            MyBase.New(Port)
        End Sub
        Public Overrides Sub Recieve(ByVal remoteEP As IPEndPoint, ByVal m_buff As String)
            Messages.Add(m_buff)
        End Sub
    End Class

    <Fact>
    Public Sub ServersListenReceiveAndEndListening()
        Dim free As New Sockets.TcpListener(IPAddress.Loopback, 0)
        free.Start()
        Dim port As Integer = CType(free.LocalEndpoint, IPEndPoint).Port
        free.Stop()
        Dim server As New MessageServer(port)
        server.Listen()
        Try
            Using peer As New Sockets.TcpClient()
                For tries As Integer = 1 To 50
                    Try
                        peer.Connect(IPAddress.Loopback, port)
                        Exit For
                    Catch ex As Sockets.SocketException
                        Threading.Thread.Sleep(100)
                    End Try
                Next
                Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes("Menu" & ChrW(0))
                peer.GetStream().Write(bytes, 0, bytes.Length)
                Dim message As String = Nothing
                Assert.True(ServedClient.Messages.TryTake(message, 5000))
                Assert.Equal("Menu", message)
            End Using
        Finally
            server.EndListen()
        End Try

        Dim datagrams As New DatagramServer(port)
        datagrams.Listen()
        Try
            Using peer As New Sockets.UdpClient()
                Dim message As String = Nothing
                Dim bytes As Byte() = System.Text.Encoding.Default.GetBytes("PRICES")
                For tries As Integer = 1 To 50
                    peer.Send(bytes, bytes.Length, New IPEndPoint(IPAddress.Loopback, port))
                    If datagrams.Messages.TryTake(message, 100) Then Exit For
                Next
                Assert.Equal("PRICES" & ChrW(0), message)
            End Using
        Finally
            datagrams.EndListen()
        End Try
    End Sub
End Class
