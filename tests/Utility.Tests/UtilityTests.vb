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
End Class
