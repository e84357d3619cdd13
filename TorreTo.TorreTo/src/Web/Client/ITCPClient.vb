' Defines the contract the TCP server works through. It creates a client, assigns the accepted
' Socket and an Index, subscribes to SocketDisconnected and calls Initialize, after which
' BuildOutput turns received bytes into Recieve calls.
Imports System.Net.Sockets

Namespace Web.Client

    Public Interface ITCPClient

        Event SocketDisconnected(ByVal Sender As ITCPClient)

        Property Index() As Integer
        ReadOnly Property RemoteAddress() As String
        ReadOnly Property RemotePort() As Integer
        ReadOnly Property RemoteIPEndPoint() As System.Net.IPEndPoint

        Property Socket() As Socket

        Sub Initialize()
        Sub Disconnect()
        Sub Recieve(ByVal strCommand As String)
        Sub BuildOutput(ByVal Bytes() As Byte, ByVal offset As Integer, ByVal count As Integer)

        Function Send(ByVal Data As String) As Boolean

    End Interface

End Namespace
