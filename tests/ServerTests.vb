Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text
Imports System.Windows.Forms
Imports WelraZo
Imports Xunit

''' <summary>
''' 004, the server, through its own forms as the program shows them (their default instances).
''' </summary>
Public Class ServerTests

    ''' <summary>
    ''' Every sked is on 14.070 and lasts 10 minutes. The day defaults to Saturday; tests pass
    ''' today's weekday name when the sked must fall today.
    ''' </summary>
    Private Shared Function NewSked(ByVal callsign As String, ByVal time As Integer, Optional ByVal skedDate As String = "Saturday") As clsSked
        Return New clsSked With {.Frequency = "14.070", .Callsign = callsign, .Time = time, .Duration = 10, .SkedDate = skedDate}
    End Function

    ''' <summary>
    ''' These are WelraZo's default form instances, the same ones the program uses, so state left on
    ''' one form is seen by the others.
    ''' </summary>
    Private Shared ReadOnly Property Forms As Global.WelraZo.My.MyProject.MyForms
        Get
            Return Global.WelraZo.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Writes ServerData.ini with ALPHA and, on this machine's address, HOME, then shows frmMain.
    ''' </summary>
    Private Shared Function StartWith(ByVal ParamArray homeSkeds() As clsSked) As frmMain
        ' The state is written to ServerData.ini in the current folder, which TempFolder has made
        ' fresh, and frmMain's Show loads it from there. HOME gets this machine's address, and the
        ' window then treats HOME as its own station. FreePort supplies both ports so that the
        ' tests avoid ports already in use.
        Dim state As New clsServer With {.BroadcastIP = "127.0.0.1", .ServerSendPort = FreePort(), .ClientSendPort = FreePort()}
        state.AddStation("ALPHA", "10.0.0.1")
        state.Stations(0).Frequencies.Add("14.070")
        state.AddStation("HOME", Forms.frmMain.GetLocalIPAddress())
        For Each sked As clsSked In homeSkeds
            state.Stations(1).AddSked(sked)
        Next
        File.WriteAllText("ServerData.ini", ServerToString(state))
        ' Server is replaced with an empty clsServer so nothing survives from an earlier test, and
        ' Show must then fill it from the file.
        Server = New clsServer
        Forms.frmMain.Show()
        Return Forms.frmMain
    End Function

    ''' <summary>
    ''' Binds a loopback UDP socket to port 0 and reads the port the OS chose. The socket is
    ''' released when the Using block ends, so the port is free for the caller but not reserved.
    ''' </summary>
    Friend Shared Function FreePort() As Integer
        Using socket As New UdpClient(New IPEndPoint(IPAddress.Loopback, 0))
            Return CType(socket.Client.LocalEndPoint, IPEndPoint).Port
        End Using
    End Function

    ''' <summary>
    ''' Table row 0 is taken as a header, so sked row r sits at table row r + 1. For example,
    ''' Cell(main, 3, 12) reads table row 13, column 3.
    ''' </summary>
    Private Shared Function Cell(ByVal main As frmMain, ByVal column As Integer, ByVal row As Integer) As Control
        Return main.tblSkeds.GetControlFromPosition(column, row + 1)
    End Function

    <Fact>
    Public Sub StartListsStationsAndNamesThisMachinesStation()
        Using folder As New TempFolder
            Dim main As frmMain = StartWith()
            ' Stations are listed in file order. The title and the selected station both come from
            ' the station whose IP matches this machine.
            Assert.Equal({"ALPHA", "HOME"}, main.cmbStation.Items.Cast(Of String))
            Assert.EndsWith(" - HOME", main.Text)
            Assert.Equal("HOME", main.cmbStation.Text)
            main.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ScheduleAddsShowsAndSavesTheSked()
        Using folder As New TempFolder
            Dim main As frmMain = StartWith()
            ' ALPHA is used because its only frequency, 14.070, is expected in column 2. Render
            ' brings the table up to date before its cells are read.
            main.cmbStation.Text = "ALPHA"
            main.txtCallsign.Text = "K1ABC"
            main.mskTime.Text = "1430"
            main.mskDuration.Text = "10"
            main.cmdSchedule.PerformClick()
            main.Render()

            Assert.Equal("K1ABC", Server.Stations(0).Skeds(0).Callsign)
            ' Columns 0 to 3 hold day, time range, frequency and callsign. Time 1430 with duration
            ' 10 shows as 14301440, the start and the end each in four digits.
            Assert.Equal({"Saturday", "14301440", "14.070", "K1ABC"}, {0, 1, 2, 3}.Select(Function(c) Cell(main, c, 0).Text))
            Assert.Equal(1430, StringToServer(File.ReadAllText("ServerData.ini")).Stations(0).Skeds(0).Time)

            ' Two bad attempts follow. First, 2500 is refused as a time; then a valid time on a
            ' station that does not exist is refused by name. MsgBoxAnswer clicks each box so that
            ' PerformClick returns.
            Using answer As New MsgBoxAnswer
                main.txtCallsign.Text = "W2XYZ"
                main.mskTime.Text = "2500"
                main.cmdSchedule.PerformClick()
                main.mskTime.Text = "1500"
                main.cmbStation.Text = "ZULU"
                main.cmdSchedule.PerformClick()
                Assert.Equal("Invalid Sked Time!", answer.Texts(0))
                Assert.Contains("Invalid Station Name!", answer.Texts)
            End Using
            ' Neither failed attempt may add a sked to ALPHA or to HOME.
            Assert.Single(Server.Stations(0).Skeds)
            Assert.Empty(Server.Stations(1).Skeds)
            main.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ServerAnswersClientMessagesUntilStopped()
        Using folder As New TempFolder
            Dim main As frmMain = StartWith(NewSked("K1ABC", 930))
            ' clients listens on ServerSendPort, where the server's replies arrive. sender is
            ' unbound and sends to ClientSendPort, the port the server listens on.
            Using clients As New UdpClient(New IPEndPoint(IPAddress.Loopback, Server.ServerSendPort)), sender As New UdpClient
                clients.Client.ReceiveTimeout = 5000
                Dim serverPort As New IPEndPoint(IPAddress.Loopback, Server.ClientSendPort)
                ' Sends one message and parses the reply as a whole clsServer. The 5-second
                ' timeout makes a missing reply throw instead of hang.
                Dim ask = Function(message As String) As clsServer
                              Dim dgram() As Byte = Encoding.ASCII.GetBytes(message)
                              sender.Send(dgram, dgram.Length, serverPort)
                              Return StringToServer(Encoding.ASCII.GetString(clients.Receive(Nothing)))
                          End Function
                ' Exclusive, as a program binding without SO_REUSEADDR holds the port.
                Using busy As New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp) With {.ExclusiveAddressUse = True}, answer As New MsgBoxAnswer
                    ' While the port is held, Start must show exactly one message and leave
                    ' ServerUp False. The second click, after busy is released, starts the server.
                    busy.Bind(New IPEndPoint(IPAddress.Any, Server.ClientSendPort))
                    main.cmdStart.PerformClick()
                    Assert.Single(answer.Texts)
                    Assert.False(ServerUp)
                End Using
                main.cmdStart.PerformClick()
                Assert.True(ServerUp)

                ' PING returns the full state without changing it.
                Assert.Equal({"ALPHA", "HOME"}, ask("PING").Stations.Select(Function(s) s.StationName))
                Dim line As String = SkedToString(NewSked("W2XYZ", 1200))
                ' ADDSKED carries the station name and then a sked line, each on its own
                ' CRLF-separated line. HOME goes from one sked to two.
                Assert.Equal(2, ask("ADDSKED" & vbCrLf & "HOME" & vbCrLf & line).Stations(1).Skeds.Length)
                Dim deleted As clsServer = ask("DELSKED" & vbCrLf & "HOME" & vbCrLf & SkedToString(NewSked("K1ABC", 930)))
                Assert.Equal("W2XYZ", deleted.Stations(1).Skeds.Single().Callsign)
                ' Deleting a sked that matches nothing leaves the state exactly as it was after
                ' the previous delete. ToRender must also have been set by these changes.
                Assert.Equal(ServerToString(deleted), ServerToString(ask("DELSKED" & vbCrLf & "HOME" & vbCrLf & SkedToString(NewSked("NOBODY", 930)))))
                Assert.True(ToRender)

                ' A second Start click stops the server. Binding a new UdpClient on ClientSendPort
                ' would throw if the port were still held.
                main.cmdStart.PerformClick()
                Assert.False(ServerUp)
                Using again As New UdpClient(Server.ClientSendPort)
                End Using
            End Using
            main.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SetupAddsEditsAndRemovesStations()
        Using folder As New TempFolder
            Dim main As frmMain = StartWith()
            Dim setup As frmSetup = Forms.frmSetup
            setup.Show()
            ' MsgBoxAnswer clicks the first button labelled Yes or OK in every box shown.
            Using answer As New MsgBoxAnswer("Yes")
                setup.txtStationName.Text = "ALPHA"
                setup.mskStationIP.Text = "10.0.0.9"
                setup.cmdAddStation.PerformClick()
                setup.txtStationName.Text = "CHARLIE"
                setup.mskStationIP.Text = "10.0.0.1"
                setup.cmdAddStation.PerformClick()
                Assert.Equal({"Station with this name already exists.", "Station with this IP already exists."}, answer.Texts)
                setup.mskStationIP.Text = "10.0.0.3"
                setup.cmdAddStation.PerformClick()
                Assert.Equal(3, Server.Stations.Length)

                setup.lstStations.SelectedItem = "CHARLIE"
                setup.cmdEdit.PerformClick()
                ' frmEditStation writes into Server.Stations(2) and the setup list, as the checks
                ' after it closes confirm.
                Dim edit As frmEditStation = Forms.frmEditStation
                edit.txtStationName.Text = "DELTA"
                edit.mskStationIP.Text = "10.0.0.4"
                edit.txtAddFrequency.Text = "7.040"
                edit.cmdAddFrequency.PerformClick()
                edit.Close()
                Assert.Equal({"DELTA", "10.0.0.4", "7.040"}, {Server.Stations(2).StationName, Server.Stations(2).StationIP, Server.Stations(2).Frequencies(0)})
                Assert.Equal("DELTA", setup.lstStations.Items(2))

                setup.lstStations.SelectedItem = "DELTA"
                ' After removal, the remaining stations keep their order in both the data and the
                ' list box.
                setup.cmdRemove.PerformClick()
                Assert.Equal({"ALPHA", "HOME"}, Server.Stations.Select(Function(s) s.StationName))
                Assert.Equal({"ALPHA", "HOME"}, setup.lstStations.Items.Cast(Of String))
                ' A non-numeric port makes Close refuse: the form stays visible, the port is
                ' unchanged and "Invalid Port!" is shown. The valid port is put back so that the
                ' later Close succeeds.
                Dim port As Integer = Server.ClientSendPort
                setup.txtClientSendPort.Text = "abc"
                setup.Close()
                Assert.True(setup.Visible)
                Assert.Equal(port, Server.ClientSendPort)
                Assert.Equal("Invalid Port!", answer.Texts.Last())
                setup.txtClientSendPort.Text = port.ToString
            End Using
            setup.Close()
            main.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TableScrollsDeletesAndEdits()
        Using folder As New TempFolder
            ' Sixteen skeds, C01 to C16 at 0100 to 1600, go on HOME, more than the table shows at
            ' once.
            Dim skeds = Enumerable.Range(1, 16).Select(Function(i) NewSked("C" & i.ToString("00"), 100 * i)).ToArray()
            Dim main As frmMain = StartWith(skeds)
            main.Render()
            Dim mouse As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
            ' Raises mouse down and up twice on cmdDown through Control's protected handlers,
            ' which PerformClick would not call. After that, the last two skeds must sit in rows
            ' 12 and 13, and cmdDown must be disabled.
            For Each handler As String In {"OnMouseDown", "OnMouseUp", "OnMouseDown", "OnMouseUp"}
                GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.cmdDown, {mouse})
            Next
            main.Render()
            Assert.Equal({"C15", "C16"}, {Cell(main, 3, 12).Text, Cell(main, 3, 13).Text})
            Assert.False(main.cmdDown.Enabled)

            ' Column 5 on the last row is C16's delete button.
            CType(Cell(main, 5, 13), Button).PerformClick()
            Assert.Equal(15, Server.Stations(1).Skeds.Length)
            Assert.DoesNotContain("C16", Server.Stations(1).Skeds.Select(Function(s) s.Callsign))

            ' Scrolling back to position 0 puts C01 on row 0, and its column-4 button opens
            ' frmEditSked.
            main.displayPosition = 0
            main.Render()
            CType(Cell(main, 4, 0), Button).PerformClick()
            Forms.frmEditSked.mskTime.Text = "2330"
            Forms.frmEditSked.cmdSave.PerformClick()
            ' The edit changes C01's time in place, and the count stays at 15.
            Assert.Equal(2330, Server.Stations(1).Skeds.Single(Function(s) s.Callsign = "C01").Time)
            Assert.Equal(15, Server.Stations(1).Skeds.Length)
            main.Close()
        End Using
    End Sub

    <Fact>
    Public Sub NextSkedShowsFirstOrNextInTime()
        Using folder As New TempFolder
            ' Both skeds fall on today's UTC weekday. NEXT is at 2359, and PAST is at 0000 with
            ' zero duration.
            Dim today As String = DateTime.UtcNow.DayOfWeek.ToString
            Dim past As clsSked = NewSked("PAST", 0, today)
            past.Duration = 0
            Dim main As frmMain = StartWith(NewSked("NEXT", 2359, today), past)
            main.chkNextSked.Checked = True
            ' Invoking Timer.OnTick runs tmrUpdate's handler once without waiting for the timer.
            Dim tick As MethodInfo = GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance)

            ' With tracking off, frmNextSked shows PAST, the first sked. With tracking on, it
            ' shows NEXT, the sked still ahead in the day.
            main.chkTrackInTime.Checked = False
            tick.Invoke(main.tmrUpdate, {EventArgs.Empty})
            Assert.Equal("PAST", Forms.frmNextSked.txtCallsign.Text)

            main.chkTrackInTime.Checked = True
            tick.Invoke(main.tmrUpdate, {EventArgs.Empty})
            Assert.Equal("NEXT", Forms.frmNextSked.txtCallsign.Text)
            main.Close()
        End Using
    End Sub

    <Fact>
    Public Sub CloseSavesSettingsAndServerData()
        Using folder As New TempFolder
            Dim main As frmMain = StartWith(NewSked("K1ABC", 930))
            main.chkTrackInTime.Checked = True
            main.Left = 123
            main.Close()

            ' Reload re-reads the saved settings, so the assertions check what Close wrote rather
            ' than the values held in memory.
            Global.WelraZo.My.MySettings.Default.Reload()
            Assert.True(Global.WelraZo.My.MySettings.Default.TrackInTime)
            Assert.Equal(123, Global.WelraZo.My.MySettings.Default.frmMainX)
            Assert.Equal("K1ABC", StringToServer(File.ReadAllText("ServerData.ini")).Stations(1).Skeds(0).Callsign)
        End Using
    End Sub

End Class
