' Accepts TCP connections on a background thread and wraps each one in a new instance of the
' client type given to the constructor. That type must implement ITCPClient and have a
' parameterless constructor. Each client is stored in m_Clients under the lowest free positive
' index, subscribed to SocketDisconnected and started with Initialize. Its disconnect removes it
' from m_Clients and calls the overridable TCPDisconnect.
Imports TorreTo.TorreTo.Web.Client
Imports TorreTo.TorreTo.Utilities
Imports System.Net.Sockets
Imports System.Net
Imports System.Threading

Namespace Web.Server

    Public MustInherit Class BaseTCP

        Private m_serverThread As Thread
        Private m_serverListener As TcpListener
        Private m_localPort As Integer = 1000
        Private m_Clients As New Hashtable
        Private m_clientType As Type

        Public Sub New(ByVal Port As Integer, ByVal ClientType As Type)
            Me.m_localPort = Port
            Me.m_clientType = ClientType
        End Sub

        Public Property LocalPort() As Integer
            Get
                Return Me.m_localPort
            End Get
            Set(ByVal Value As Integer)
                Me.m_localPort = Value
            End Set
        End Property

        Public Sub Listen()
            ' Listening runs on its own thread because accepting blocks.
            Me.m_serverThread = New Thread(AddressOf Me.TCPListening)
            Me.m_serverThread.Start()
        End Sub

        Public Sub EndListen()
            ' Stopping the listener makes the blocked accept throw, and the abort keeps the retry
            ' loop from opening a new listener.
            Me.m_serverListener.Stop()
            Me.m_serverThread.Abort()
        End Sub

        Private Sub TCPListening()
            Dim X As Integer
            Do
                Try
                    Me.m_serverListener = New TcpListener(New IPEndPoint(IPAddress.Any, Me.m_localPort))

                    Me.m_serverListener.Start()

                    Do
                        AcceptSocket(Me.m_serverListener)
                    Loop Until 1 <> 1

                Catch ex As System.Exception
                    ' An Err.Number of 5 ends the thread. Any other error stops the listener, and
                    ' the outer loop binds a new one.
                    If Err.Number = 5 Then Exit Do
                    X += 1
                    If Not Me.m_serverListener Is Nothing Then Me.m_serverListener.Stop()

                End Try
            Loop
        End Sub

        Public Overridable Sub TCPDisconnect(ByVal Sender As ITCPClient)

            If Not Sender.Socket Is Nothing Then
                Sender.Socket.Close()
                Sender.Socket = Nothing
            End If
            GC.Collect()

        End Sub

        Public Overridable Sub AcceptSocket(ByVal TCPL As TcpListener)

            Dim X As Integer
            Dim C As ITCPClient

            Dim t As ITCPClient = CType(Utilities.Utilities.CreateObject(Me.m_clientType), ITCPClient)

            t.Socket = TCPL.AcceptSocket

            ' The handler is attached before Initialize so that a disconnect during the first read
            ' still removes the client.
            AddHandler t.SocketDisconnected, AddressOf Me.SocketDisconnect

            SyncLock Me.m_Clients
            ' Probes keys "1", "2" and so on until one is absent. The missing entry gives Nothing,
            ' and reading Index from it throws, so that number is taken. For example, with keys
            ' "1" and "3" present, the new client gets 2.
            X = 0
            Do
                X += 1
                Try
                    C = CType(Me.m_Clients.Item(CStr(X)), ITCPClient)
                    Dim Z As Integer = C.Index
                Catch
                    t.Index = X
                    Exit Do
                End Try
            Loop

            Me.m_Clients.Add(CStr(t.Index), t)
            End SyncLock

            ' Starts reading the accepted socket, so the client's Recieve gets its messages.
            t.Initialize()

        End Sub

        ''' <summary>
        ''' Removes the client under the same lock that index assignment uses, then lets
        ''' TCPDisconnect close its socket.
        ''' </summary>
        Private Sub SocketDisconnect(ByVal Sender As ITCPClient)

            SyncLock Me.m_Clients
            Me.m_Clients.Remove(CStr(Sender.Index))
            End SyncLock

            Me.TCPDisconnect(Sender)

        End Sub

    End Class

End Namespace
