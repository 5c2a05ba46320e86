''' <summary>
''' The data that the server and the clients share, and its text form: the lines of ServerData.ini
''' and of the state the server sends.
''' </summary>
Partial Module modMain
    Public Server As New clsServer
    Public Client As New clsClient
    Public ToRender As Boolean

    ''' <summary>
    ''' IPAddress, BroadcastIP, the two ports and the station count, then for each station its
    ''' name, IP, frequencies and skeds, each list led by its count; lines joined by CRLF.
    ''' </summary>
    Public Function ServerToString(ByVal server As clsServer) As String
        Dim lines As New List(Of String)
        lines.Add(server.IPAddress)
        lines.Add(server.BroadcastIP)
        lines.Add(server.ServerSendPort.ToString)
        lines.Add(server.ClientSendPort.ToString)
        lines.Add(server.Stations.Length.ToString)
        For Each station As clsStation In server.Stations
            lines.Add(station.StationName)
            lines.Add(station.StationIP)
            lines.Add(station.Frequencies.Count.ToString)
            For Each frequency As Object In station.Frequencies
                lines.Add(CStr(frequency))
            Next
            lines.Add(station.Skeds.Length.ToString)
            For Each sked As clsSked In station.Skeds
                lines.Add(SkedToString(sked))
            Next
        Next
        Return String.Join(vbCrLf, lines)
    End Function

    ''' <summary>
    ''' The reverse of ServerToString. Throws when the text is not in that form.
    ''' </summary>
    Public Function StringToServer(ByVal text As String) As clsServer
        Dim lines() As String = text.Split(New String() {vbCrLf}, StringSplitOptions.None)
        Dim line As Integer = 5
        Dim newServer As New clsServer
        newServer.IPAddress = lines(0)
        newServer.BroadcastIP = lines(1)
        newServer.ServerSendPort = Convert.ToInt32(lines(2))
        newServer.ClientSendPort = Convert.ToInt32(lines(3))
        For count As Integer = 1 To Convert.ToInt32(lines(4))
            Dim index As Integer = newServer.AddStation(lines(line), lines(line + 1))
            Dim station As clsStation = newServer.Stations(index)
            line += 2
            For frequency As Integer = 1 To Convert.ToInt32(lines(line))
                station.Frequencies.Add(lines(line + frequency))
            Next
            line += station.Frequencies.Count + 1
            Dim skedCount As Integer = Convert.ToInt32(lines(line))
            For sked As Integer = 1 To skedCount
                station.AddSked(StringToSked(lines(line + sked)))
            Next
            line += skedCount + 1
        Next
        Return newServer
    End Function

    ''' <summary>
    ''' Frequency, Callsign, Time, Duration and SkedDate joined by tabs.
    ''' </summary>
    Public Function SkedToString(ByVal sked As clsSked) As String
        Return sked.Frequency & vbTab & sked.Callsign & vbTab & sked.Time.ToString & vbTab & _
               sked.Duration.ToString & vbTab & sked.SkedDate
    End Function

    Public Function StringToSked(ByVal text As String) As clsSked
        Dim fields() As String = text.Split(CChar(vbTab))
        Dim sked As New clsSked
        sked.Frequency = fields(0)
        sked.Callsign = fields(1)
        sked.Time = Convert.ToInt32(fields(2))
        sked.Duration = Convert.ToInt32(fields(3))
        sked.SkedDate = fields(4)
        Return sked
    End Function

    ''' <summary>
    ''' Start and end as eight digits HHMMhhmm, the end Duration minutes after the start and
    ''' wrapping past midnight: (930, 45) gives "09301015", (2350, 15) gives "23500005".
    ''' </summary>
    Public Function TimeToString(ByVal time As Integer, ByVal duration As Integer) As String
        Dim minutes As Integer = (time \ 100) * 60 + time Mod 100 + duration
        Dim endTime As Integer = ((minutes \ 60) Mod 24) * 100 + minutes Mod 60
        Return time.ToString("0000") & endTime.ToString("0000")
    End Function
End Module
