' Main window that passes ServerData.ini to Server.ReadServer on load and to Server.SaveServer on
' close, and shows the stations and the detected local address.
Imports System.Net

Public Class frmMain

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Server.SaveServer("ServerData.ini")
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Server.ReadServer("ServerData.ini")

        ' This runs after ReadServer, so the detected address replaces any value ReadServer set.
        Server.IPAddress = GetLocalIPAddress()

        cmbStation.Items.Clear()
        ' Combo positions follow the Stations array order.
        For i As Integer = 0 To Server.Stations.Length - 1
            cmbStation.Items.Add(Server.Stations(i).StationName)
        Next

        lblServerIP.Text = "Server IP: " & Server.IPAddress
    End Sub

    Private Sub cmdSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetup.Click
        frmSetup.Show()
    End Sub


    Public Function GetLocalIPAddress() As String
        Dim sHostName As String
        Dim ipE As IPHostEntry

        ' Resolves "LocalHost" to get this machine's host name, then resolves that name for its
        ' addresses.
        sHostName = Dns.GetHostByName("LocalHost").HostName
        ipE = Dns.GetHostByName(sHostName)
        Dim ip As System.Net.IPAddress() = ipE.AddressList

        Dim byts() As Byte
        ' Only the first address is used, and only its first four bytes go into the dotted text.
        byts = ip(0).GetAddressBytes

        Return byts(0) & "." & byts(1) & "." & byts(2) & "." & byts(3)
    End Function

End Class
