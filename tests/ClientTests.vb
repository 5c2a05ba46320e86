Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text
Imports System.Windows.Forms
Imports GalmeLin
Imports Xunit

''' <summary>
''' 003, the client, through its own forms as the program shows them; a UdpClient on loopback plays
''' the server.
''' </summary>
Public Class ClientTests
    Implements IDisposable

    Private ReadOnly folder As New TempFolder
    ''' <summary>
    ''' Port 0 lets the system pick a free loopback port; that port becomes ClientSendPort, so the
    ''' client's NetSend lands here.
    ''' </summary>
    Private ReadOnly serverSocket As New UdpClient(New IPEndPoint(IPAddress.Loopback, 0))
    Private ReadOnly main As frmMain

    Private Shared ReadOnly Property Forms As Global.GalmeLin.My.MyProject.MyForms
        Get
            Return Global.GalmeLin.My.MyProject.Forms
        End Get
    End Property

    Private Shared Function NewSked(ByVal callsign As String, ByVal time As Integer) As clsSked
        Return New clsSked With {.Frequency = "14.070", .Callsign = callsign, .Time = time, .Duration = 10, .SkedDate = "Saturday"}
    End Function

    ''' <summary>
    ''' ServerData.ini: the server on loopback, and HOME, on this machine's address, with three skeds
    ''' out of order; then frmMain shown, not yet connected.
    ''' </summary>
    Public Sub New()
        ' A missing datagram fails the test with a SocketException after 5 seconds instead of
        ' hanging.
        serverSocket.Client.ReceiveTimeout = 5000
        Dim state As New clsServer With {.IPAddress = "127.0.0.1", .ServerSendPort = ServerTests.FreePort(),
                                         .ClientSendPort = CType(serverSocket.Client.LocalEndPoint, IPEndPoint).Port}
        state.AddStation("ALPHA", "10.0.0.1")
        state.Stations(0).AddSked(NewSked("A1", 100))
        ' HOME takes this machine's address, so frmMain_Load names the client HOME and selects it
        ' in cmbStation.
        state.AddStation("HOME", Forms.frmMain.GetLocalIPAddress())
        ' The skeds are out of order so that the tests check Render's sort: W2XYZ at 800 first,
        ' then G3AAA before K1ABC at the same 1200.
        For Each sked As clsSked In {NewSked("K1ABC", 1200), NewSked("W2XYZ", 800), NewSked("G3AAA", 1200)}
            state.Stations(1).AddSked(sked)
        Next
        File.WriteAllText("ServerData.ini", ServerToString(state))
        ' Server, ServerConnected and MissedPings are module fields kept across tests, so they are
        ' reset before frmMain loads ServerData.ini.
        Server = New clsServer
        ServerConnected = False
        MissedPings = 0
        main = Forms.frmMain
        main.Show()
        ' Draws the table at once rather than waiting for tmrRender.
        main.Render()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not main.IsDisposed Then main.Close()
        serverSocket.Close()
        folder.Dispose()
    End Sub

    Private Function Cell(ByVal column As Integer, ByVal row As Integer) As Control
        ' The sked rows start at the panel's second row. Column 1 holds the time, 3 the callsign,
        ' 4 the edit button and 5 the delete button.
        Return main.tblSkeds.GetControlFromPosition(column, row + 1)
    End Function

    Private Function Received() As String
        Return Encoding.ASCII.GetString(serverSocket.Receive(Nothing))
    End Function

    Private Sub Tick()
        ' OnTick is protected, so reflection calls it to run tmrUpdate's Tick handlers
        ' synchronously on the test thread.
        GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.tmrUpdate, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub StartShowsThisStationsSkedsSorted()
        Assert.Equal("HOME", main.cmbStation.Text)
        Assert.Equal({"W2XYZ", "G3AAA", "K1ABC", ""}, {0, 1, 2, 3}.Select(Function(row) Cell(3, row).Text))
        ' Row 1 is G3AAA at 1200 with a duration of 10, so it ends at 1210.
        Assert.Equal("12001210", Cell(1, 1).Text)
    End Sub

    <Fact>
    Public Sub StateFromTheServerReplacesStationsAndConnects()
        Dim state As clsServer = StringToServer(File.ReadAllText("ServerData.ini"))
        state.IPAddress = "10.9.9.9"
        state.Stations(1).AddSked(NewSked("NEW1", 600))
        ' With ToRender cleared first, the loop below waits until NetReceive has applied the
        ' state.
        ToRender = False
        Using server As New UdpClient
            Dim dgram() As Byte = Encoding.ASCII.GetBytes(ServerToString(state))
            ' The state goes to ServerSendPort, where frmMain_Load bound rcvUdpClient.
            server.Send(dgram, dgram.Length, New IPEndPoint(IPAddress.Loopback, GalmeLin.modMain.Server.ServerSendPort))
        End Using
        Dim waited As Integer = 0
        Do Until ToRender Or waited > 5000
            Threading.Thread.Sleep(50)
            waited += 50
        Loop
        main.Render()
        Assert.Equal("NEW1", Cell(3, 0).Text)
        Assert.Equal("127.0.0.1", GalmeLin.modMain.Server.IPAddress)

        Tick()
        ' The datagram set ServerConnected and reset MissedPings; after one tick MissedPings is 1,
        ' which is still within 3.
        Assert.Equal(Drawing.Color.Lime, main.lblServerConnection.BackColor)
        Assert.Equal("PING", Received())
    End Sub

    <Fact>
    Public Sub DeleteSendsTheRowsSkedOnlyWhileConnected()
        ServerConnected = True
        CType(Cell(5, 1), Button).PerformClick()
        Assert.Equal("DELSKED" & vbCrLf & "HOME" & vbCrLf & SkedToString(NewSked("G3AAA", 1200)), Received())

        ' With 4 missed pings the send is blocked even though ServerConnected is True.
        MissedPings = 4
        Using answer As New MsgBoxAnswer
            CType(Cell(5, 1), Button).PerformClick()
            Assert.Equal({"Cannot Delete - Server not connected"}, answer.Texts)
        End Using
        serverSocket.Client.ReceiveTimeout = 300
        ' Nothing arrives within 300 ms, and the local list still holds 3 skeds because a delete
        ' only asks the server.
        Assert.Throws(Of SocketException)(Function() Received())
        Assert.Equal(3, GalmeLin.modMain.Server.Stations(1).Skeds.Length)
    End Sub

    <Fact>
    Public Sub EditSendsDeleteThenAddOnlyWhenValid()
        ServerConnected = True
        CType(Cell(4, 0), Button).PerformClick()
        Forms.frmEditSked.mskTime.Text = "0845"
        Forms.frmEditSked.cmdSave.PerformClick()
        Assert.Equal("DELSKED" & vbCrLf & "HOME" & vbCrLf & SkedToString(NewSked("W2XYZ", 800)), Received())
        Assert.Equal("ADDSKED" & vbCrLf & "HOME" & vbCrLf & SkedToString(NewSked("W2XYZ", 845)), Received())

        ' An earlier sked sorted in while the window is open takes the row's index.
        CType(Cell(4, 0), Button).PerformClick()
        ' After Render sorts, V1EEE at 700 sits at the index the open window was given, yet the
        ' messages still name W2XYZ at 800.
        GalmeLin.modMain.Server.Stations(1).AddSked(NewSked("V1EEE", 700))
        main.Render()
        Forms.frmEditSked.mskTime.Text = "0845"
        Forms.frmEditSked.cmdSave.PerformClick()
        Assert.Equal("DELSKED" & vbCrLf & "HOME" & vbCrLf & SkedToString(NewSked("W2XYZ", 800)), Received())
        Assert.Equal("ADDSKED" & vbCrLf & "HOME" & vbCrLf & SkedToString(NewSked("W2XYZ", 845)), Received())

        Using answer As New MsgBoxAnswer
            CType(Cell(4, 0), Button).PerformClick()
            ' 2561 has 61 minutes, so the save is refused and the window stays open until it is
            ' closed by hand.
            Forms.frmEditSked.mskTime.Text = "2561"
            Forms.frmEditSked.cmdSave.PerformClick()
            Forms.frmEditSked.Close()
            CType(Cell(4, 0), Button).PerformClick()
            ' Removing index 0 under the open window makes its sked unfindable on save.
            GalmeLin.modMain.Server.Stations(1).RemoveSked(0)
            Forms.frmEditSked.cmdSave.PerformClick()
            Assert.Equal({"Invalid Sked Time!", "Sked has been altered by another user. Cannot save changes."}, answer.Texts)
        End Using
        serverSocket.Client.ReceiveTimeout = 300
        ' Neither refused save sent anything.
        Assert.Throws(Of SocketException)(Function() Received())
    End Sub

    <Fact>
    Public Sub NextSkedDeleteSendsTheSkedItShows()
        ServerConnected = True
        main.chkNextSked.Checked = True
        ' With tracking off, the tick points the next-sked window at the first sorted sked, W2XYZ.
        main.chkTrackInTime.Checked = False
        Tick()
        ' The tick's PING is read first, so the next receive gets the delete.
        Assert.Equal("PING", Received())
        Assert.Equal("W2XYZ", Forms.frmNextSked.txtCallsign.Text)
        Forms.frmNextSked.cmdDelete.PerformClick()
        Assert.Equal("DELSKED" & vbCrLf & "HOME" & vbCrLf & SkedToString(NewSked("W2XYZ", 800)), Received())
    End Sub

    <Fact>
    Public Sub SettingsSaveMovesWhereNetSendGoes()
        Using other As New UdpClient(New IPEndPoint(IPAddress.Loopback, 0))
            other.Client.ReceiveTimeout = 5000
            Dim port As Integer = CType(other.Client.LocalEndPoint, IPEndPoint).Port
            ' With no server IP, any send is dropped until frmSetup supplies one.
            GalmeLin.modMain.Server.IPAddress = Nothing
            Forms.frmSetup.Show()
            Forms.frmSetup.mskServerIP.Text = "127.0.0.1"
            Using answer As New MsgBoxAnswer
                Forms.frmSetup.txtClientSendPort.Text = "abc"
                Forms.frmSetup.cmdSave.PerformClick()
                Assert.Equal("Invalid Port!", answer.Texts.Single())
            End Using
            Forms.frmSetup.txtClientSendPort.Text = port.ToString
            Forms.frmSetup.cmdSave.PerformClick()
            NetSend("PING")
            Assert.Equal("PING", Encoding.ASCII.GetString(other.Receive(Nothing)))
        End Using
    End Sub

    <Fact>
    Public Sub CloseSavesServerIPAndStations()
        ' FormClosed writes the state back to ServerData.ini in the working directory.
        main.Close()
        Dim saved As clsServer = StringToServer(File.ReadAllText("ServerData.ini"))
        Assert.Equal("127.0.0.1", saved.IPAddress)
        Assert.Equal({"ALPHA", "HOME"}, saved.Stations.Select(Function(s) s.StationName))
        Assert.Equal(3, saved.Stations(1).Skeds.Length)
    End Sub

End Class
