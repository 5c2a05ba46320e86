''' <summary>
''' Lets the server edit one sked, or move it to another station. The caller sets stationIndex and
''' skedIndex before Show, and Load copies that sked into tempSked and the controls. On save,
''' tempSked is looked up again, and nothing changes if it is gone. Unreadable or out-of-range input
''' is rejected with the window left open. Otherwise the old sked is removed, the new one is added
''' to the station named in the form, the whole state is sent and a redraw is requested.
''' </summary>
Public Class frmEditSked

    Public skedIndex As Integer = 0
    Public stationIndex As Integer = 0
    Public tempSked As New clsSked

    Private Sub frmEditSked_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' tempSked is what cmdSave_Click later searches for, so it must be read from the list the
        ' caller's indices refer to.
        tempSked = Server.Stations(stationIndex).Skeds(skedIndex)

        'set position relative to main form
        Me.Top = frmMain.Top + 25
        Me.Left = frmMain.Left + 25

        cmbStation.Items.Clear()
        For i As Integer = 0 To Server.Stations.Length - 1
            cmbStation.Items.Add(Server.Stations(i).StationName)
        Next

        cmbStation.Text = Server.Stations(stationIndex).StationName
        cmbFrequency.Text = tempSked.Frequency
        txtCallsign.Text = tempSked.Callsign
        cmbSkedDate.Text = tempSked.SkedDate
        ' Padded to four digits so the mask fills from the left: 930 shows as 09:30.
        mskTime.Text = tempSked.Time.ToString("0000")
        mskDuration.Text = tempSked.Duration.ToString
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Replaces the sked read at load with the form's, in the station chosen in the form, and sends
    ''' the new state to the clients.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' If the sked was removed between load and save, as by a client's DELSKED, FindSked gives
        ' -1 and the window closes unchanged.
        If Server.Stations(stationIndex).FindSked(tempSked) = -1 Then
            MsgBox("Sked has been altered by another user. Cannot save changes.")
            Me.Close()
            Exit Sub
        End If

        Dim newSked As New clsSked
        newSked.Callsign = txtCallsign.Text
        Try
            newSked.Duration = Convert.ToInt32(mskDuration.Text)
        Catch
            ' An unreadable duration does not block the save; it becomes 5 minutes.
            newSked.Duration = 5
        End Try
        newSked.Frequency = cmbFrequency.Text
        newSked.SkedDate = cmbSkedDate.Text
        Try
            newSked.Time = Convert.ToInt32(mskTime.Text)
        Catch
            ' -1 always fails the range check below, so an unreadable time stops the save.
            newSked.Time = -1
        End Try
        ' 2400 fails on the upper bound, and 2361 passes it but fails because 61 Mod 100 is 61,
        ' over 59.
        If newSked.Time > 2359 Or newSked.Time Mod 100 > 59 Or newSked.Time < 0 Then
            MsgBox("Invalid Sked Time!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End If

        Dim newStationIndex As Integer = Server.FindStation(cmbStation.Text)
        If newStationIndex = -1 Then
            MsgBox("Invalid Station Name!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End If

        ' The sked is found again rather than taken at skedIndex, because Render sorts the array
        ' and the position can shift while the window is open.
        Server.Stations(stationIndex).RemoveSked(Server.Stations(stationIndex).FindSked(tempSked))
        ' newStationIndex can differ from stationIndex, in which case the sked moves between
        ' stations.
        Server.Stations(newStationIndex).AddSked(newSked)
        NetSend(ServerToString(Server))
        ToRender = True
        Me.Close()
    End Sub

End Class
