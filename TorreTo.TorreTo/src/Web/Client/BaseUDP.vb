' Wraps a UDP socket tied to one remote endpoint. The constructor resolves the address, binds a
' local port and starts an asynchronous receive, so subclasses get data with no further call.
' DoStreamReceive hands each datagram to BuildOutput, which splits on zero bytes and calls Recieve
' per message, then rearms the receive. Send encodes text with Encoding.Default for the same
' endpoint, and Disconnect closes the socket, ending the receive loop.
Imports System.Net.Sockets
Imports System.Text

Namespace Web.Client

    Public MustInherit Class BaseUDP

        Private m_clientSocket As Socket
        Private m_remoteEndPoint As System.Net.IPEndPoint
        Private m_recievedData(1024) As Byte
        Private m_remoteAddress As String = "localhost"
        Private m_remotePort As Integer = 80
        ''' <summary>
        ''' Text of the message in progress. It persists across datagrams, so one message may span
        ''' several of them.
        ''' </summary>
        Private m_commandBuilder As New StringBuilder
        Private m_disconnect As Boolean = False
        Private m_index As Integer = 0

        Public Event SocketDisconnected(ByVal Sender As BaseUDP)

        ''' <summary>
        ''' Uses the first address DNS returns; the socket takes that address family and binds to
        ''' the matching any-address. A LocalPort of 0 lets the system pick the port, and a name
        ''' that does not resolve throws here. Receiving starts before this returns, so an
        ''' overridden Recieve can run before a subclass constructor body finishes.
        ''' </summary>
        Public Sub New(ByVal Address As String, ByVal RemotePort As Integer, ByVal LocalPort As Integer)
            Me.m_remoteEndPoint = New System.Net.IPEndPoint(System.Net.Dns.GetHostAddresses(Address)(0), RemotePort)
            Me.m_clientSocket = New Socket(Me.m_remoteEndPoint.AddressFamily, SocketType.Dgram, ProtocolType.Udp)
            Me.m_clientSocket.Bind(New System.Net.IPEndPoint(If(Me.m_remoteEndPoint.AddressFamily = AddressFamily.InterNetworkV6, System.Net.IPAddress.IPv6Any, System.Net.IPAddress.Any), LocalPort))
            Me.m_clientSocket.BeginReceive(Me.m_recievedData, 0, Me.m_recievedData.Length, SocketFlags.None, AddressOf DoStreamReceive, Nothing)
        End Sub

        Public ReadOnly Property RemoteAddress() As String
            Get
                Return m_remoteEndPoint.Address.ToString
            End Get
        End Property

        Public ReadOnly Property RemotePort() As Integer
            Get
                Return m_remoteEndPoint.Port
            End Get
        End Property

        Public ReadOnly Property RemoteIPEndPoint() As System.Net.IPEndPoint
            Get
                Return m_remoteEndPoint
            End Get
        End Property

        ''' <summary>
        ''' Datagrams from any sender that reach the local port are accepted. A zero-length datagram
        ''' or a receive error ends the connection; otherwise the next receive reuses the same
        ''' buffer. After Disconnect closes the socket, the pending receive fails and, because the
        ''' flag is already set, no second event is raised.
        ''' </summary>
        Private Sub DoStreamReceive(ByVal ar As IAsyncResult)
            Dim BytesRead As Integer

            Try

                SyncLock Me.m_clientSocket
                    BytesRead = Me.m_clientSocket.EndReceive(ar)
                End SyncLock

                If (BytesRead < 1) Then
                    Me.m_disconnect = True
                    RaiseEvent SocketDisconnected(Me)
                    Exit Sub
                End If

                Me.BuildOutput(Me.m_recievedData, 0, BytesRead)

            Catch ex As System.Exception
                If Not Me.m_disconnect Then
                    Me.m_disconnect = True
                    RaiseEvent SocketDisconnected(Me)
                End If

            Finally
                If Not Me.m_disconnect Then
                    SyncLock Me.m_clientSocket
                        Try
                            Me.m_clientSocket.BeginReceive(Me.m_recievedData, 0, Me.m_recievedData.Length, SocketFlags.None, AddressOf DoStreamReceive, Nothing)
                        Catch ex As System.Exception
                            Me.m_disconnect = True
                            RaiseEvent SocketDisconnected(Me)
                        End Try
                    End SyncLock
                End If
            End Try

        End Sub


        Public Sub Disconnect()
            Me.m_disconnect = True
            If Me.m_clientSocket IsNot Nothing Then
                Me.m_clientSocket.Close()
            End If
            RaiseEvent SocketDisconnected(Me)
        End Sub

        ''' <summary>
        ''' Each call sends one datagram to the remote endpoint, with no terminator added.
        ''' </summary>
        Public Overridable Function Send(ByVal Data As String) As Boolean

            Me.m_clientSocket.SendTo(System.Text.Encoding.Default.GetBytes(Data), Me.m_remoteEndPoint)
            Return True

        End Function

        Public Overridable Sub Recieve(ByVal strCommand As String)
        End Sub

        ''' <summary>
        ''' A zero byte ends a message and passes it to Recieve, as in the TCP version. Here,
        ''' though, each byte becomes the character with that code, so only single-byte text arrives
        ''' unchanged: bytes 4F 4B 00 give "OK".
        ''' </summary>
        Public Overridable Sub BuildOutput(ByVal Bytes As Byte(), ByVal offset As Integer, ByVal count As Integer)

            Dim i As Integer
            For i = offset To offset + count - 1
                If Bytes(i) = 0 Then
                    Recieve(Me.m_commandBuilder.ToString)
                    Me.m_commandBuilder = New StringBuilder
                    Continue For
                End If
                Me.m_commandBuilder.Append(ChrW(Bytes(i)))
            Next

        End Sub

    End Class

End Namespace
