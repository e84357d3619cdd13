' Runs a blocking UDP listener on a background thread, bound to all IPv4 addresses at the given
' port. It passes each datagram's sender and its Encoding.Default text to the overridable Recieve.
' Listen starts the thread, EndListen closes the socket and aborts the thread, and Send replies
' through the same socket.
Imports System.Net.Sockets
Imports System.Net
Imports System.Text
Imports System.Threading


Namespace Web.Server

    Public MustInherit Class BaseUDP

        Private m_serverThread As Thread
        Private m_serverListener As Socket
        Private m_localPort As Integer

        Public Sub New(ByVal Port As Integer)
            Me.m_localPort = Port
        End Sub

        Public Sub Listen()

            Me.m_serverThread = New Thread(AddressOf Me.UDPListening)
            Me.m_serverThread.Start()

        End Sub

        Public Sub EndListen()
            Me.m_serverListener.Close()
            Me.m_serverThread.Abort()

        End Sub

        Private Sub UDPListening()

            Dim X As Integer

            Do
                Try

                    Me.m_serverListener = New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
                    ' ReuseAddress lets the port be bound again when the loop recreates the socket
                    ' after an error.
                    Me.m_serverListener.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, 1)
                    Me.m_serverListener.Blocking = True

                    Me.m_serverListener.Bind(New IPEndPoint(System.Net.IPAddress.Any, Me.m_localPort))

                    Do

                        Dim Buffer(4096) As Byte
                        Dim RemoteEP As EndPoint = New IPEndPoint(System.Net.IPAddress.Any, 0)
                        Dim BytesRead As Integer

                        ' Blocks until a datagram arrives and fills RemoteEP with its sender, so
                        ' replies can go back through Send.
                        BytesRead = Me.m_serverListener.ReceiveFrom(Buffer, RemoteEP)

                        ReDim Preserve Buffer(BytesRead)

                        ' Recieve runs on the listening thread, so no further datagram is read
                        ' until it returns.
                        Recieve(CType(RemoteEP, IPEndPoint), System.Text.Encoding.Default.GetString(Buffer))

                    Loop Until 1 = 5

                Catch ex As System.Exception
                    If Me.m_serverListener IsNot Nothing Then Me.m_serverListener.Close()
                    ' An Err.Number of 5 ends listening. Other errors close the socket, and the
                    ' loop binds a fresh one.
                    If Err.Number = 5 Then Exit Do
                    X += 1

                End Try

            Loop

        End Sub

        Public Overridable Sub Recieve(ByVal remoteEP As IPEndPoint, ByVal m_buff As String)
        End Sub

        ''' <summary>
        ''' Replies leave from LocalPort because they use the listening socket, so Listen must have
        ''' created it first.
        ''' </summary>
        Public Overridable Function Send(ByVal Data As String, ByVal remoteEP As IPEndPoint) As Boolean

            Me.m_serverListener.SendTo(System.Text.Encoding.Default.GetBytes(Data), remoteEP)
            Return True

        End Function

    End Class

End Namespace
