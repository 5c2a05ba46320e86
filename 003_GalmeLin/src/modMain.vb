Imports System.Net
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' The client's networking: it sends to the server's IP on ClientSendPort and hears the server's
''' state on ServerSendPort.
''' </summary>
Partial Module modMain
    Public ServerConnected As Boolean
    Public MissedPings As Integer
    Public udpClient As New UdpClient
    Public rcvUdpClient As UdpClient

    ''' <summary>
    ''' Sends the text as one ASCII datagram to the server. A send that cannot go, as with no server
    ''' IP yet, is dropped.
    ''' </summary>
    Public Sub NetSend(ByVal text As String)
        Dim dgram() As Byte = Encoding.ASCII.GetBytes(text)
        Try
            udpClient.Send(dgram, dgram.Length, Server.IPAddress, Server.ClientSendPort)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Body of ThreadRcv: every datagram counts as the server's answer, and a state replaces the
    ''' station list, keeping this client's server IP and ports. Ends when rcvUdpClient is closed.
    ''' </summary>
    Public Sub NetReceive()
        Dim remote As New IPEndPoint(IPAddress.Any, 0)
        Do
            Dim text As String
            Try
                text = Encoding.ASCII.GetString(rcvUdpClient.Receive(remote))
            Catch ex As Exception
                Exit Sub
            End Try
            ServerConnected = True
            MissedPings = 0
            Try
                Server.Stations = StringToServer(text).Stations
                ToRender = True
            Catch ex As Exception
                ' Not a state: it counts as an answer all the same.
            End Try
        Loop
    End Sub
End Module
