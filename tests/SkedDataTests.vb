Imports HamSchedulerServer
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The shared data and its text form (modData.vb, clsSked.vb), through the server window's build.
''' </summary>
Public Class SkedDataTests

    ''' <summary>
    ''' All five fields are given, so a test can vary one field at a time.
    ''' </summary>
    Friend Shared Function NewSked(ByVal frequency As String, ByVal callsign As String, ByVal time As Integer, ByVal duration As Integer, ByVal skedDate As String) As clsSked
        Return New clsSked With {.Frequency = frequency, .Callsign = callsign, .Time = time, .Duration = duration, .SkedDate = skedDate}
    End Function

    Friend Shared Function TwoStations() As clsServer
        ' Ports 40001 and 40002 are only stored, never bound here. BRAVO is left with no
        ' frequencies and no skeds, so empty lists go through the text form too.
        Dim state As New clsServer With {.IPAddress = "127.0.0.1", .BroadcastIP = "127.0.0.1", .ServerSendPort = 40001, .ClientSendPort = 40002}
        state.AddStation("ALPHA", "10.0.0.1")
        state.Stations(0).Frequencies.Add("14.070 PSK")
        state.Stations(0).AddSked(NewSked("14.070 PSK", "K1ABC", 930, 15, "Saturday"))
        state.Stations(0).AddSked(NewSked("14.070 PSK", "W2XYZ", 1200, 30, "Sunday"))
        state.AddStation("BRAVO", "10.0.0.2")
        Return state
    End Function

    <Fact>
    Public Sub StateSurvivesTheTextForm()
        ' Text to state and back must reproduce the same text exactly, and a field of each kind is
        ' checked after the round trip.
        Dim text As String = ServerToString(TwoStations())
        Dim back As clsServer = StringToServer(text)

        Assert.Equal(text, ServerToString(back))
        Assert.Equal(40001, back.ServerSendPort)
        Assert.Equal(2, back.Stations.Length)
        Assert.Equal("14.070 PSK", back.Stations(0).Frequencies(0))
        Assert.Equal("W2XYZ", back.Stations(0).Skeds(1).Callsign)
        Assert.Empty(back.Stations(1).Skeds)
    End Sub

    <Fact>
    Public Sub SkedSurvivesItsLine()
        ' The frequency holds a space, the callsign a slash, and time 5 has fewer than four
        ' digits; all must come back unchanged.
        Dim sked As clsSked = StringToSked(SkedToString(NewSked("7.040 CW", "DL1AA/P", 5, 45, "Monday")))
        Assert.Equal({"7.040 CW", "DL1AA/P", "5", "45", "Monday"}, {sked.Frequency, sked.Callsign, sked.Time.ToString, sked.Duration.ToString, sked.SkedDate})
    End Sub

    <Fact>
    Public Sub TimeToStringPadsAndCarries()
        ' Start and end are both HHMM. 0930 plus 45 minutes carries into the hour to 1015, and
        ' 2350 plus 15 wraps past midnight to 0005.
        Assert.Equal("09301015", TimeToString(930, 45))
        Assert.Equal("23500005", TimeToString(2350, 15))
    End Sub

    <Fact>
    Public Sub TextThatIsNotAStateThrows()
        ' "PING" is a client message rather than a state, so parsing it must throw, whatever the
        ' exception type.
        Assert.ThrowsAny(Of Exception)(Function() StringToServer("PING"))
    End Sub

    <Fact>
    Public Sub RemoveSkedKeepsTheRestInOrder()
        ' Each position is removed in turn from a fresh three-sked station, and removed copies the
        ' loop variable for the lambda. Then the only sked of a station is removed, which must
        ' leave an empty array.
        For Each index As Integer In {0, 1, 2}
            Dim removed As Integer = index
            Dim station As New clsStation
            For Each callsign As String In {"A", "B", "C"}
                station.AddSked(NewSked("f", callsign, 100, 5, "Saturday"))
            Next
            station.RemoveSked(index)
            Assert.Equal({"A", "B", "C"}.Where(Function(c, i) i <> removed), station.Skeds.Select(Function(s) s.Callsign))
        Next
        Dim only As New clsStation
        only.AddSked(NewSked("f", "A", 100, 5, "Saturday"))
        only.RemoveSked(0)
        Assert.Empty(only.Skeds)
    End Sub

    <Fact>
    Public Sub RemoveStationKeepsTheRestInOrder()
        ' "X" names no station, so nothing is removed and all three stations remain.
        For Each removed As String In {"A", "B", "C", "X"}
            Dim name As String = removed
            Dim state As New clsServer
            For Each station As String In {"A", "B", "C"}
                state.AddStation(station, "10.0.0." & station)
            Next
            state.RemoveStation(name)
            Assert.Equal({"A", "B", "C"}.Where(Function(n) n <> name), state.Stations.Select(Function(s) s.StationName))
        Next
        Dim only As New clsServer
        only.AddStation("A", "10.0.0.1")
        only.RemoveStation("A")
        Assert.Empty(only.Stations)
    End Sub

    <Fact>
    Public Sub FindSkedNeedsAllFiveFields()
        ' A sked is found only when frequency, callsign, time, duration and day all match.
        ' Changing any one of them gives -1.
        Dim station As New clsStation
        station.AddSked(NewSked("f", "A", 100, 5, "Saturday"))
        station.AddSked(NewSked("f", "B", 100, 5, "Saturday"))
        Assert.Equal(1, station.FindSked(NewSked("f", "B", 100, 5, "Saturday")))
        Assert.Equal(-1, station.FindSked(NewSked("g", "B", 100, 5, "Saturday")))
        Assert.Equal(-1, station.FindSked(NewSked("f", "B", 101, 5, "Saturday")))
        Assert.Equal(-1, station.FindSked(NewSked("f", "B", 100, 6, "Saturday")))
        Assert.Equal(-1, station.FindSked(NewSked("f", "B", 100, 5, "Sunday")))
    End Sub

    <Fact>
    Public Sub SkedsSortByDayThenTimeThenCallsign()
        ' The expected order puts Saturday first, then Sunday, Monday and Tuesday. Within
        ' Saturday, 800 comes before 1400, and at 800, A comes before B.
        Dim skeds() As clsSked = {NewSked("f", "T", 700, 5, "Tuesday"), NewSked("f", "B", 900, 5, "Sunday"),
                                  NewSked("f", "Z", 1400, 5, "Saturday"), NewSked("f", "M", 600, 5, "Monday"),
                                  NewSked("f", "B", 800, 5, "Saturday"), NewSked("f", "A", 800, 5, "Saturday")}
        Array.Sort(skeds)
        Assert.Equal({"A", "B", "Z", "B", "M", "T"}, skeds.Select(Function(s) s.Callsign))
        Assert.Equal("Sunday", skeds(3).SkedDate)
        ' Each way round, so that no two days both come first.
        Assert.Equal(1, skeds(4).CompareTo(skeds(0)))
        ' Tuesday after Monday gives 1, and the reverse comparison gives -1.
        Assert.Equal(1, skeds(5).CompareTo(skeds(4)))
        Assert.Equal(-1, skeds(4).CompareTo(skeds(5)))
    End Sub

End Class
