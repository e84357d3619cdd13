' Turns a TCP byte stream into zero-terminated text messages for subclasses. Initialize wraps the
' socket in a NetworkStream and starts a 1024-byte BeginRead; each completion in DoStreamReceive
' passes the bytes to BuildOutput, which decodes UTF-8 and calls Recieve once per message, and
' then the next read is queued. A connection comes either from the Address/Port constructor, whose
' IPv4 socket Initialize connects, or from a connected Socket assigned before Initialize, as the
' server does. The m_disconnect flag is shared by the read callback and Disconnect, so the read
' path raises SocketDisconnected at most once and raises none after Disconnect has set the flag.
Imports System.Net.Sockets
Imports System.IO
Imports System.Text

Namespace Web.Client

    Public MustInherit Class BaseTCP
        Implements ITCPClient

        ''' <summary>
        ''' This is Nothing until the Address/Port constructor runs or Socket is assigned, and
        ''' Initialize needs it set.
        ''' </summary>
        Private m_clientSocket As Socket
        Private m_clientStream As NetworkStream
        Private m_remoteAddress As String = "localhost"
        Private m_remotePort As Integer = 80
        ''' <summary>
        ''' Holds the text of the message being received until its terminating zero byte arrives.
        ''' </summary>
        Private m_commandBuilder As New StringBuilder
        Private m_disconnect As Boolean = False
        ''' <summary>
        ''' Keeps partial UTF-8 sequences between calls, so it is held per instance and reset only
        ''' at message boundaries.
        ''' </summary>
        Private m_decoder As Decoder = Encoding.UTF8.GetDecoder()
        ''' <summary>
        ''' Reads fill at most the first 1024 bytes of this buffer.
        ''' </summary>
        Private m_recievedData(1024) As Byte
        ''' <summary>
        ''' Key under which the server stores this client.
        ''' </summary>
        Private m_index As Integer = 0

        Public Event SocketDisconnected(ByVal Sender As ITCPClient) Implements ITCPClient.SocketDisconnected

        Public Sub New()
        End Sub

        Public Sub New(ByVal Address As String, ByVal Port As Integer)
            Me.m_remoteAddress = Address
            Me.m_remotePort = Port
            Me.m_clientSocket = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
        End Sub

        Public Property Index() As Integer Implements ITCPClient.Index
            Get
                Return Me.m_index
            End Get
            Set(ByVal Value As Integer)
                Me.m_index = Value
            End Set
        End Property

        Public ReadOnly Property RemoteAddress() As String Implements ITCPClient.RemoteAddress
            Get
                Return Me.m_remoteAddress
            End Get
        End Property

        Public ReadOnly Property RemotePort() As Integer Implements ITCPClient.RemotePort
            Get
                Return Me.m_remotePort
            End Get
        End Property

        Public Property Socket() As System.Net.Sockets.Socket Implements ITCPClient.Socket
            Get
                Return Me.m_clientSocket
            End Get
            Set(ByVal Value As System.Net.Sockets.Socket)
                Me.m_clientSocket = Value
            End Set
        End Property

        Public ReadOnly Property RemoteIPEndPoint() As System.Net.IPEndPoint Implements ITCPClient.RemoteIPEndPoint
            Get
                Return CType(Me.m_clientSocket.RemoteEndPoint, System.Net.IPEndPoint)
            End Get
        End Property

        ''' <summary>
        ''' Completes one read and then starts the next unless the connection is closing. A read of
        ''' zero bytes means the peer closed the connection, and an exception means the stream
        ''' failed. Either case sets m_disconnect and raises SocketDisconnected if the flag was not
        ''' already set, after which the Finally block closes and releases the socket instead of
        ''' reading again.
        ''' </summary>
        Private Sub DoStreamReceive(ByVal ar As IAsyncResult)
            Dim BytesRead As Integer

            Try

                SyncLock Me.m_clientStream
                    BytesRead = Me.m_clientStream.EndRead(ar)
                End SyncLock

                If (BytesRead < 1) Then
                    If Not Me.m_disconnect Then
                        Me.m_disconnect = True
                        RaiseEvent SocketDisconnected(Me)
                    End If
                    Exit Sub
                End If

                ' An exception thrown by an overriding Recieve lands in the Catch below and
                ' disconnects the client.
                Me.BuildOutput(Me.m_recievedData, 0, BytesRead)

            Catch ex As System.Exception
                If Not Me.m_disconnect Then
                    Me.m_disconnect = True
                    RaiseEvent SocketDisconnected(Me)
                End If

            Finally
                If Not Me.m_disconnect Then
                    SyncLock Me.m_clientStream
                        Try
                            ' After a normal read, a new NetworkStream over the same socket takes
                            ' the next read. If starting it fails, the client is marked
                            ' disconnected and the event is raised.
                            Me.m_clientStream = New NetworkStream(Me.m_clientSocket)
                            Me.m_clientStream.BeginRead(Me.m_recievedData, 0, 1024, AddressOf DoStreamReceive, Nothing)
                        Catch ex As System.Exception
                            Me.m_disconnect = True
                            RaiseEvent SocketDisconnected(Me)
                        End Try
                    End SyncLock

                Else
                    If Not Me.m_clientSocket Is Nothing Then
                        Me.m_clientSocket.Close()
                        Me.m_clientSocket = Nothing
                    End If
                End If
            End Try

        End Sub

        ''' <summary>
        ''' Run once, after the socket exists; it starts the read loop, which then keeps itself
        ''' going.
        ''' </summary>
        Public Sub Initialize() Implements ITCPClient.Initialize

            ' An empty address, or a Socket that is connected already, skips Connect.
            If Me.m_remoteAddress <> "" AndAlso Not Me.m_clientSocket.Connected Then
                Me.m_clientSocket.Connect(Me.m_remoteAddress, Me.m_remotePort)
            End If

            Me.m_clientStream = New NetworkStream(Me.m_clientSocket)
            Me.m_clientStream.BeginRead(Me.m_recievedData, 0, 1024, AddressOf DoStreamReceive, Nothing)

        End Sub

        ''' <summary>
        ''' Setting the flag before closing makes the pending read, which fails once the socket
        ''' closes, skip its own event and only release the socket. SocketDisconnected is raised
        ''' here even when the socket was no longer connected.
        ''' </summary>
        Public Sub Disconnect() Implements ITCPClient.Disconnect
            Me.m_disconnect = True
            If Me.m_clientSocket.Connected Then
                Me.m_clientSocket.Close()
            End If
            RaiseEvent SocketDisconnected(Me)
        End Sub

        ''' <summary>
        ''' The StreamWriter is flushed but not disposed, because disposing it would close the
        ''' shared NetworkStream. Nothing is appended, so a peer that splits on zero bytes needs the
        ''' terminator included in Data. The lock keeps concurrent writes from interleaving.
        ''' </summary>
        Public Overridable Function Send(ByVal Data As String) As Boolean Implements ITCPClient.Send

            Dim Writer As StreamWriter

            SyncLock Me.m_clientStream
                Writer = New StreamWriter(Me.m_clientStream)
                Writer.Write(Data)
                Writer.Flush()
                Return True
            End SyncLock

        End Function

        ''' <summary>
        ''' Called once per complete message with its decoded text, on the thread that completed the
        ''' read. Subclasses override it; the base version does nothing.
        ''' </summary>
        Public Overridable Sub Recieve(ByVal strCommand As String) Implements ITCPClient.Recieve
        End Sub

        ''' <summary>
        ''' Walks count bytes from offset. A zero byte ends the current message, which is handed to
        ''' Recieve before the builder and decoder start fresh. For example, bytes 48 69 00 41
        ''' deliver "Hi" to Recieve and leave "A" buffered until a later zero byte.
        ''' </summary>
        Public Overridable Sub BuildOutput(ByVal Bytes() As Byte, ByVal offset As Integer, ByVal count As Integer) Implements ITCPClient.BuildOutput

            Dim i As Integer
            For i = offset To offset + count - 1
                If Bytes(i) = 0 Then
                    Recieve(Me.m_commandBuilder.ToString)
                    Me.m_commandBuilder = New StringBuilder
                    Me.m_decoder.Reset()
                    Continue For
                End If
                ' Bytes are decoded as UTF-8; a character split across reads is completed on a
                ' later call.
                Dim Chars() As Char = New Char(Me.m_decoder.GetCharCount(Bytes, i, 1) - 1) {}
                Me.m_decoder.GetChars(Bytes, i, 1, Chars, 0)
                Me.m_commandBuilder.Append(Chars)
            Next

        End Sub

    End Class

End Namespace
