''' <summary>
''' Keeps a server's addresses and ports with an array of stations, and each station has its own
''' sked array and frequency list. The arrays start empty at bound -1, grow by one with ReDim
''' Preserve, and are rebuilt one shorter on removal, so Length always equals the item count.
''' Stations are found by exact name. The server is written to and read from a text file through
''' ServerToString and StringToServer. Skeds sort through IComparable.
''' </summary>
Public Class clsServer
    Public IPAddress As String
    Public BroadcastIP As String
    Public ServerSendPort As Integer = 12061
    Public ClientSendPort As Integer = 12062
    Public Stations(-1) As clsStation

    Public Function AddStation(ByVal StationName As String, ByVal StationIP As String) As Integer
        ' The current Length is the new slot's index: with 2 stations, the ReDim makes bounds 0-2
        ' and the station goes in slot 2, which is returned. Duplicate names are not checked.
        Dim count As Integer = Stations.Length
        ReDim Preserve Stations(count)
        Stations(count) = New clsStation
        Stations(count).StationName = StationName
        Stations(count).StationIP = StationIP
        Return count
    End Function

    Public Sub RemoveStation(ByVal StationName As String)
        Dim count As Integer

        For count = 0 To Stations.Length - 1
            If Stations(count).StationName = StationName Then
                Exit For
            End If
        Next
        ' If no name matches, the For counter finishes at Stations.Length and nothing is removed.
        ' If names repeat, only the first match goes.
        If count = Stations.Length Then Exit Sub

        If Stations.Length = 1 Then
            ReDim Stations(-1)
        Else
            Dim temp(Stations.Length - 2) As clsStation
            Dim count2 As Integer = 0
            For count3 As Integer = 0 To temp.Length - 1
                temp(count3) = New clsStation
                ' count2 walks the old array and jumps over the removed index. Removing 1 of 3
                ' copies old 0 to temp 0, skips old 1, then copies old 2 to temp 1.
                If count2 = count Then count2 += 1
                temp(count3) = Stations(count2)
                count2 += 1
            Next

            ReDim Stations(temp.Length - 1)
            For count = 0 To temp.Length - 1
                Stations(count) = New clsStation
                Stations(count) = temp(count)
            Next
        End If
    End Sub

    Public Function FindStation(ByVal name As String) As Integer
        If Stations.Length > 0 Then
            For count As Integer = 0 To Stations.Length - 1
                ' The first matching name wins, and -1 means none matched.
                If Stations(count).StationName = name Then Return count
            Next
            Return -1
        Else
            Return -1
        End If
    End Function

    Public Sub SaveServer(ByVal filename As String)
        My.Computer.FileSystem.WriteAllText(filename, ServerToString(Me), False)
    End Sub

    Public Sub ReadServer(ByVal filename As String)
        If My.Computer.FileSystem.FileExists(filename) Then
            Dim line As String = My.Computer.FileSystem.ReadAllText(filename)
            ' The parsed object is assigned to Server, and a missing file leaves Server as it was.
            Server = StringToServer(line)
        Else
            'No file to read from
        End If
    End Sub
End Class

Public Class clsStation
    Public StationName As String
    Public StationIP As String
    Public Skeds(-1) As clsSked
    Public Frequencies As New ArrayList

    Public Function AddSked(ByVal newSked As clsSked) As Integer
        Dim count As Integer = Skeds.Length
        ReDim Preserve Skeds(count)
        Skeds(count) = New clsSked
        ' The array stores newSked itself, so later changes to that object show in the array.
        Skeds(count) = newSked
        Return count
    End Function

    ''' <summary>
    ''' Expects index to be an existing position. It uses the same skip-one copy as RemoveStation,
    ''' and removing the only sked resets the array to bound -1.
    ''' </summary>
    Public Sub RemoveSked(ByVal index As Integer)
        If Skeds.Length = 1 Then
            ReDim Skeds(-1)
        Else
            Dim temp(Skeds.Length - 2) As clsSked
            Dim temp_count As Integer = 0
            For count As Integer = 0 To temp.Length - 1
                temp(count) = New clsSked
                If temp_count = index Then temp_count += 1
                temp(count) = Skeds(temp_count)
                temp_count += 1
            Next

            ReDim Skeds(temp.Length - 1)
            For count As Integer = 0 To temp.Length - 1
                Skeds(count) = New clsSked
                Skeds(count) = temp(count)
            Next
        End If
    End Sub

    Public Function FindSked(ByVal tempSked As clsSked) As Integer
        With tempSked
            For count As Integer = 0 To Skeds.Length - 1
                ' A match needs all five fields equal, so the same callsign at another time is a
                ' different entry. And evaluates every comparison, unlike AndAlso.
                If .Callsign = Skeds(count).Callsign And .Duration = Skeds(count).Duration And _
                   .Frequency = Skeds(count).Frequency And .SkedDate = Skeds(count).SkedDate And _
                   .Time = Skeds(count).Time Then Return count
            Next
        End With
        Return -1
    End Function
End Class

Public Class clsSked
    Implements IComparable
    Public Frequency As String
    Public Callsign As String
    Public Time As Integer
    Public Duration As Integer
    Public SkedDate As String

    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        If obj Is Nothing Then Return 1

        Dim otherSked As clsSked = TryCast(obj, clsSked)
        If Not otherSked Is Nothing Then
            If otherSked.SkedDate = SkedDate Then
                If (otherSked.Time < Time) Then
                    'Me is after otherSked
                    Return 1
                ElseIf (otherSked.Time > Time) Then
                    'Me is before otherSked
                    Return -1
                Else
                    ' When day and time are the same, callsign order decides, so two skeds tie
                    ' only if their callsigns compare equal.
                    Return Me.Callsign.CompareTo(otherSked.Callsign)
                End If
            Else
                ' Different dates never compare equal. They order by the day they name, in the week
                ' from Saturday, the first day offered, to Friday; dates naming the same day (or none)
                ' order by their text.
                Dim days() As String = {"Saturday", "Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday"}
                ' FindIndex gives -1 when a date names no day, so such a date sorts before every
                ' named one. Example: Me "Monday" (2) against "Sunday" (1) has otherDay < myDay,
                ' so it returns 1.
                Dim myDay As Integer = Array.FindIndex(days, Function(d) Me.SkedDate.Contains(d))
                Dim otherDay As Integer = Array.FindIndex(days, Function(d) otherSked.SkedDate.Contains(d))
                If otherDay < myDay Then
                    Return 1
                ElseIf otherDay = myDay And String.CompareOrdinal(SkedDate, otherSked.SkedDate) > 0 Then
                    Return 1
                Else
                    Return -1
                End If
            End If
        Else
            Throw New ArgumentException("Object is not a sked")
        End If
    End Function
End Class
