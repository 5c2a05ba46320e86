Imports System.Threading
Imports System.Net.Sockets

Public Class frmMain

    Public ThreadRcv As New Thread(AddressOf NetReceive) With {.IsBackground = True}
    Public displayPosition As Integer = 0
    ''' <summary>
    ''' TableArray is built in New after InitializeComponent, because tblSkeds exists only from then
    ''' on.
    ''' </summary>
    Dim TableArray As DispArray

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        TableArray = New DispArray(Me, tblSkeds)

    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        My.Settings.Reload()
        Me.Top = My.Settings.frmMainY
        Me.Left = My.Settings.frmMainX
        chkNextSked.Checked = My.Settings.NextSkedWindow
        chkTrackInTime.Checked = My.Settings.TrackInTime

        If chkNextSked.Checked = True Then
            frmNextSked.Show()
        End If

        ' The file gives the server's IP and ports, and the stations last seen.
        Server.ReadServer("ServerData.ini")

        cmbStation.Items.Clear()
        For i = 0 To Server.Stations.Length - 1
            cmbStation.Items.Add(Server.Stations(i).StationName)
        Next

        Client.ClientIP = GetLocalIPAddress()
        Client.ClientName = "NO STATION ASSIGNED"

        ' The station whose StationIP equals this machine's address names the client; if several
        ' match, the last one wins.
        For i = 0 To Server.Stations.Length - 1
            If Server.Stations(i).StationIP = Client.ClientIP Then
                Client.ClientName = Server.Stations(i).StationName
            End If
        Next

        Me.Text = "HamScheduler - Client - " & Client.ClientName

        If Client.ClientName <> "NO STATION ASSIGNED" Then
            cmbStation.Text = Client.ClientName
        End If

        ' The server sends its state to this port.
        rcvUdpClient = New UdpClient(Server.ServerSendPort)
        ThreadRcv.Start()

        ToRender = True

    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        My.Settings.NextSkedWindow = chkNextSked.Checked
        My.Settings.TrackInTime = chkTrackInTime.Checked
        frmNextSked.Close()
        My.Settings.frmMainY = Me.Top
        My.Settings.frmMainX = Me.Left
        My.Settings.Save()

        rcvUdpClient.Close()

        Server.SaveServer("ServerData.ini")

    End Sub

    Private Sub cmdSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetup.Click
        frmSetup.Show()
    End Sub

    Private Sub cmbStation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStation.SelectedIndexChanged
        ' Changing the station scrolls back to the top.
        displayPosition = 0
        ToRender = True
    End Sub

    ''' <summary>
    ''' Pings the server; any datagram from it resets MissedPings, so more than three ticks without
    ''' one show the connection lost.
    ''' </summary>
    Private Sub tmrUpdate_Ping(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdate.Tick
        MissedPings += 1
        NetSend("PING")

        If ServerConnected And MissedPings <= 3 Then
            lblServerConnection.Text = "CONNECTED" & vbCrLf & "TO SERVER"
            lblServerConnection.BackColor = Color.Lime
            lblServerConnection.ForeColor = Color.Black
            frmNextSked.lblServerConnection.BackColor = Color.Lime
        Else
            lblServerConnection.Text = "NO CONNECTION" & vbCrLf & "TO SERVER"
            lblServerConnection.BackColor = Color.Red
            lblServerConnection.ForeColor = Color.White
            frmNextSked.lblServerConnection.BackColor = Color.Red
        End If
    End Sub

End Class
