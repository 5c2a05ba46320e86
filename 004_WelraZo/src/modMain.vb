Imports System.Net
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' The server's networking: clients send to ClientSendPort, and the server sends its state to
''' BroadcastIP on ServerSendPort.
''' </summary>
Partial Module modMain
    Public ServerUp As Boolean
    Public udpClient As New UdpClient With {.EnableBroadcast = True}
    Public rcvUdpClient As UdpClient
    Public RemoteIpSendPoint As IPEndPoint

    ''' <summary>
    ''' Sends the text as one ASCII datagram, only while the server is up.
    ''' </summary>
    Public Sub NetSend(ByVal text As String)
        If Not ServerUp Then Exit Sub
        Dim dgram() As Byte = Encoding.ASCII.GetBytes(text)
        Try
            udpClient.Send(dgram, dgram.Length)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Body of ThreadRcv: handles PING, ADDSKED and DELSKED, each answered with the state, until
    ''' StopServer closes rcvUdpClient.
    ''' </summary>
    Public Sub NetReceive()
        Dim remote As New IPEndPoint(IPAddress.Any, 0)
        Do
            Dim lines() As String
            Try
                lines = Encoding.ASCII.GetString(rcvUdpClient.Receive(remote)).Split(New String() {vbCrLf}, 3, StringSplitOptions.None)
            Catch ex As Exception
                Exit Sub
            End Try
            Try
                Select Case lines(0)
                    Case "PING"
                    Case "ADDSKED", "DELSKED"
                        Dim index As Integer = Server.FindStation(lines(1))
                        Dim sked As clsSked = StringToSked(lines(2))
                        If index > -1 And lines(0) = "ADDSKED" Then
                            Server.Stations(index).AddSked(sked)
                            ToRender = True
                        ElseIf index > -1 AndAlso Server.Stations(index).FindSked(sked) > -1 Then
                            Server.Stations(index).RemoveSked(Server.Stations(index).FindSked(sked))
                            ToRender = True
                        End If
                    Case Else
                        Continue Do
                End Select
            Catch ex As Exception
                ' A message whose station or sked lines do not read is ignored.
                Continue Do
            End Try
            NetSend(ServerToString(Server))
        Loop
    End Sub

    ' ThreadN1MMRcv is created with this, but nothing starts it and no setting names its port.
    Public Sub NetN1MMReceive()
    End Sub
End Module
