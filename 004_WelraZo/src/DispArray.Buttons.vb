''' <summary>
''' The server's table buttons act on the server's own list.
''' </summary>
Partial Public Class DispArray
    Public Sub EditButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The row number plus the scroll offset gives the sked index.
        Dim SkedIndex As Integer = CInt(CType(sender, Button).Tag) - 56 + frmMain.displayPosition
        Dim stationIndex As Integer = Server.FindStation(frmMain.cmbStation.Text)
        If stationIndex > -1 Then
            frmEditSked.stationIndex = stationIndex
            frmEditSked.skedIndex = SkedIndex
            frmEditSked.Show()
        End If
    End Sub

    Public Sub DeleteButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SkedIndex As Integer = CInt(CType(sender, Button).Tag) - 70 + frmMain.displayPosition
        Dim stationIndex As Integer = Server.FindStation(frmMain.cmbStation.Text)
        ' Rows past the end of the station's list show no sked, so clicks there do nothing.
        If stationIndex = -1 OrElse SkedIndex > Server.Stations(stationIndex).Skeds.Length - 1 Then
            Exit Sub
        End If

        Server.Stations(stationIndex).RemoveSked(SkedIndex)
        NetSend(ServerToString(Server))
        ToRender = True
    End Sub
End Class
