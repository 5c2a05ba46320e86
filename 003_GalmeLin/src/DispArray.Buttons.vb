''' <summary>
''' The client's table buttons: both ask the server, and change nothing here.
''' </summary>
Partial Public Class DispArray
    'edit
    Public Sub EditButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' MissedPings is reset by every datagram from the server and raised on each ping tick, so
        ' above three the link counts as lost even if ServerConnected was set earlier.
        If ServerConnected = False Or MissedPings > 3 Then
            MsgBox("Cannot Edit - Server not connected")
            Exit Sub
        End If
        ' Tag less 56 is the row on screen, and displayPosition adds the scroll offset: Tag 59 at
        ' offset 4 opens sked 7.
        Dim SkedIndex As Integer = CInt(CType(sender, Button).Tag) - 56 + frmMain.displayPosition
        Dim stationIndex As Integer = Server.FindStation(frmMain.cmbStation.Text)
        If stationIndex > -1 Then
            frmEditSked.stationIndex = stationIndex
            frmEditSked.skedIndex = SkedIndex
            frmEditSked.Show()
        End If
    End Sub

    Public Sub DeleteButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ServerConnected = False Or MissedPings > 3 Then
            MsgBox("Cannot Delete - Server not connected")
            Exit Sub
        End If
        Dim SkedIndex As Integer = CInt(CType(sender, Button).Tag) - 70 + frmMain.displayPosition
        Dim stationIndex As Integer = Server.FindStation(frmMain.cmbStation.Text)
        If stationIndex = -1 Then
            'problem finding station
            Exit Sub
        End If
        ' A blank row past the last sked sends nothing.
        If SkedIndex > Server.Stations(stationIndex).Skeds.Length - 1 Then
            'Dånt Evån
            Exit Sub
        End If

        ' The sked is sent as its full text, not its index, and the table changes only when the
        ' server's state comes back.
        NetSend("DELSKED" & vbCrLf & _
                 Server.Stations(stationIndex).StationName & vbCrLf & _
                SkedToString(Server.Stations(stationIndex).Skeds(SkedIndex)))
    End Sub
End Class
