' Runs the server-side main window of a sked scheduler. On load it reads station and server data
' from ServerData.ini, replaces the server IP with the local address, and names this station by
' matching that address against the station list. Each new sked is checked and added to the chosen
' station, then the whole server state is sent over UDP and the file is saved again. The start
' button opens a receive socket with its thread and connects the send client, and the stop button
' closes them. Changes set the shared ToRender flag instead of drawing directly.
Imports System.Threading
Imports System.Net.Sockets
Imports System.Net

Public Class frmMain

    ''' <summary>
    ''' Created once with the form; StartServer starts ThreadRcv after the receive socket exists,
    ''' and StopServer aborts it.
    ''' </summary>
    Public ThreadRcv As New Thread(AddressOf NetReceive)
    Public ThreadN1MMRcv As New Thread(AddressOf NetN1MMReceive)
    ''' <summary>
    ''' Reset to 0 whenever a station is picked in cmbStation.
    ''' </summary>
    Public displayPosition As Integer = 0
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

        ' The file is read first, so the IPAddress stored in it is replaced on the next line by
        ' GetLocalIPAddress at every start.
        modMain.Server.ReadServer("ServerData.ini")

        modMain.Server.IPAddress = GetLocalIPAddress()

        cmbStation.Items.Clear()
        For i = 0 To Server.Stations.Length - 1
            cmbStation.Items.Add(Server.Stations(i).StationName)
        Next

        Client.ClientIP = Server.IPAddress
        Client.ClientName = "NO STATION ASSIGNED"

        ' If several stations share the local IP, the last match wins; if none match, the
        ' placeholder name stays.
        If Server.Stations.Length > 0 Then
            For i = 0 To Server.Stations.Length - 1
                If Server.Stations(i).StationIP = Client.ClientIP Then
                    Client.ClientName = Server.Stations(i).StationName
                End If
            Next
        End If

        Me.Text = "OBREVEL Scheduler - Server - " & Client.ClientName

        If Client.ClientName <> "NO STATION ASSIGNED" Then
            cmbStation.Text = Client.ClientName
        End If

        ' Requests a redraw of the sked table through the shared flag.
        ToRender = True

        lblServerIP.Text = "Server IP: " & modMain.Server.IPAddress

    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ' Networking is shut down before settings and server data are written.
        If ServerUp Then
            StopServer()
            ServerUp = False
        End If

        My.Settings.NextSkedWindow = chkNextSked.Checked
        My.Settings.TrackInTime = chkTrackInTime.Checked
        frmNextSked.Close()
        My.Settings.frmMainY = Me.Top
        My.Settings.frmMainX = Me.Left
        My.Settings.Save()

        ' Saving on close keeps skeds added since the last Schedule call.
        Server.SaveServer("ServerData.ini")

    End Sub

    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        If ServerUp = False Then
            ' The button and labels change only when StartServer returns True, so a failed start
            ' leaves the form in its stopped state.
            If StartServer() Then
                ServerUp = True
                cmdStart.Text = "Stop Server"
                cmdSetup.Enabled = False
                lblServerConnection.Text = "CONNECTED" & vbCrLf & "TO SERVER"
                lblServerConnection.BackColor = Color.Lime
                lblServerConnection.ForeColor = Color.Black
                frmNextSked.lblServerConnection.BackColor = Color.Lime
            End If
        Else
            StopServer()
            ServerUp = False
            cmdStart.Text = "Start Server"
            cmdSetup.Enabled = True
            lblServerConnection.Text = "NO CONNECTION" & vbCrLf & "TO SERVER"
            lblServerConnection.BackColor = Color.Red
            lblServerConnection.ForeColor = Color.White
            frmNextSked.lblServerConnection.BackColor = Color.Red
        End If
    End Sub

    Private Sub cmdSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetup.Click
        frmSetup.Show()
    End Sub

    Private Sub cmdSchedule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSchedule.Click
        Schedule()
    End Sub

    Private Sub mskTime_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskTime.KeyPress
        ' Enter in either masked box submits the sked; Handled stops the key from reaching the
        ' control.
        If Asc(e.KeyChar) = Keys.Enter Then
            Schedule()
            e.Handled = True
        End If
    End Sub

    Private Sub mskDuration_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskDuration.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            Schedule()
            e.Handled = True
        End If
    End Sub

    Private Sub cmbStation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStation.SelectedIndexChanged
        displayPosition = 0
        Dim stationIndex As Integer
        stationIndex = Server.FindStation(cmbStation.Text)
        ' FindStation returns -1 when the text matches no station name.
        If stationIndex = -1 Then
            MsgBox("Invalid Station - Cannot Display Skeds", vbCritical, "Error")
        Else
            cmbFrequency.Items.Clear()
            If Server.Stations(stationIndex).Frequencies.Count > 0 Then
                For i = 0 To Server.Stations(stationIndex).Frequencies.Count - 1
                    cmbFrequency.Items.Add(Server.Stations(stationIndex).Frequencies(i))
                Next
                ' The first frequency of the station becomes the default choice.
                cmbFrequency.Text = cmbFrequency.Items(0)
            End If
            ToRender = True
        End If
    End Sub

    Private Sub Schedule()
        Dim newSked As New clsSked
        newSked.Callsign = txtCallsign.Text
        Try
            ' An empty or non-numeric duration falls back to 5.
            newSked.Duration = (Convert.ToInt32(mskDuration.Text))
        Catch
            newSked.Duration = 5
        End Try
        newSked.Frequency = cmbFrequency.Text
        newSked.SkedDate = cmbSkedDate.Text
        Try
            ' Time is read as an HHMM integer, so "0930" becomes 930.
            newSked.Time = Convert.ToInt32(mskTime.Text)
        Catch
            MsgBox("Invalid Sked Time!", vbCritical, "Error")
            Exit Sub
        End Try
        ' For example, 1875 fails because 75 is over 59, and 2400 fails because it is over 2359.
        If newSked.Time > 2359 Or ((newSked.Time Mod 100) > 59) Or newSked.Time < 0 Then
            MsgBox("Invalid Sked Time!", vbCritical, "Error")
            Exit Sub
        End If
        Dim validName As Boolean
        Dim i As Integer
        If Server.Stations.Length > 0 Then
            validName = False
            ' Exit For leaves i at the matching station, which the AddSked call below relies on.
            For i = 0 To Server.Stations.Length - 1
                If Server.Stations(i).StationName = cmbStation.Text Then
                    validName = True
                    Exit For
                End If
            Next
            If validName = False Then
                MsgBox("Invalid Station Name!", vbCritical, "Error")
                Exit Sub
            End If
        Else
            MsgBox("Invalid Station Name!", vbCritical, "Error")
            Exit Sub
        End If

        ' Only reached with a valid index, because both failure branches above exit.
        Server.Stations(i).AddSked(newSked)
        ToRender = True
        ' The form is cleared for the next entry, and the duration goes back to the default "05".
        txtCallsign.Text = ""
        mskDuration.Text = "05"
        mskTime.Clear()
        txtCallsign.Focus()

        ' The full server state is sent after every new sked, not just the added one, and then
        ' saved to disk.
        NetSend(ServerToString(Server))

        Server.SaveServer("ServerData.ini")

    End Sub

    Private Function StartServer() As Boolean

        ' The receiver listens on ClientSendPort, while sending goes to BroadcastIP on
        ' ServerSendPort.
        ' A port already in use leaves everything as it was, so that Start can be tried again.
        Try
            ' Binding fails if ClientSendPort is already taken; the message is shown and nothing
            ' else has started yet.
            rcvUdpClient = New UdpClient(Server.ClientSendPort)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
            Return False
        End Try
        ThreadRcv.Start()

        Try
            ' IPAddress.Parse throws on a malformed BroadcastIP; the catch then stops the receiver
            ' that was already started above.
            RemoteIpSendPoint = New IPEndPoint(IPAddress.Parse(Server.BroadcastIP), Server.ServerSendPort)
            udpClient.Connect(RemoteIpSendPoint)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
            StopServer()
            cmdSetup.Enabled = True
            Return False
        End Try

        Return True

    End Function

    Private Sub StopServer()
        ' The receive thread is aborted before its socket is closed.
        ThreadRcv.Abort()
        udpClient.Close()
        rcvUdpClient.Close()
        cmdStart.Enabled = False
    End Sub

End Class
