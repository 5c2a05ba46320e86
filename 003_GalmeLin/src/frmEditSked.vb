''' <summary>
''' Edits one schedule entry (sked) of one station, taken from Server.Stations using stationIndex
''' and skedIndex, which the caller sets before the form loads. On load it copies the entry into
''' tempSked, lists every station name and fills the fields. On save it checks the connection and
''' validates the input. It then confirms that tempSked still exists on the server copy. Finally it
''' replaces the entry by sending a delete of the original followed by an add of the edited one.
''' </summary>
Public Class frmEditSked

    Public skedIndex As Integer = 0
    Public stationIndex As Integer = 0
    Public tempSked As New clsSked

    Private Sub frmEditSked_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If stationIndex > -1 And skedIndex > -1 Then
            ' tempSked keeps the entry as it was when the form opened, so Save can tell whether
            ' someone else has changed it since.
            tempSked = Server.Stations(stationIndex).Skeds(skedIndex)
        End If

        'set position relative to main form
        Me.Top = frmMain.Top + 25
        Me.Left = frmMain.Left + 25

        cmbStation.Items.Clear()
        For i As Integer = 0 To Server.Stations.Length - 1
            cmbStation.Items.Add(Server.Stations(i).StationName)
        Next

        cmbStation.Text = Server.Stations(stationIndex).StationName
        cmbFrequency.Text = Server.Stations(stationIndex).Skeds(skedIndex).Frequency
        txtCallsign.Text = Server.Stations(stationIndex).Skeds(skedIndex).Callsign
        cmbSkedDate.Text = Server.Stations(stationIndex).Skeds(skedIndex).SkedDate
        ' Time is stored as an integer HHMM, so it is zero-padded to four digits for the masked
        ' box, e.g. 930 becomes "0930" and 5 becomes "0005".
        Select Case Server.Stations(stationIndex).Skeds(skedIndex).Time
            Case 0 To 9
                mskTime.Text = "000" & Server.Stations(stationIndex).Skeds(skedIndex).Time.ToString
            Case 10 To 99
                mskTime.Text = "00" & Server.Stations(stationIndex).Skeds(skedIndex).Time.ToString
            Case 100 To 999
                mskTime.Text = "0" & Server.Stations(stationIndex).Skeds(skedIndex).Time.ToString
            Case Else
                mskTime.Text = Server.Stations(stationIndex).Skeds(skedIndex).Time.ToString
        End Select
        mskDuration.Text = Server.Stations(stationIndex).Skeds(skedIndex).Duration.ToString
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' More than three missed pings counts as disconnected, even if ServerConnected is still
        ' True.
        If ServerConnected = False Or MissedPings > 3 Then
            MsgBox("Cannot Edit - Server not connected")
            Me.Close()
        Else

            ' A result of -1 means the originally loaded entry is no longer in the station's list,
            ' so saving would overwrite a change made by another user.
            If Server.Stations(stationIndex).FindSked(tempSked) = -1 Then
                MsgBox("Sked has been altered by another user. Cannot save changes.")
                Me.Close()
            Else

                Dim newSked As New clsSked
                newSked.Callsign = txtCallsign.Text
                Try
                    newSked.Duration = Convert.ToInt32(mskDuration.Text)
                Catch
                    ' An empty or unparseable duration falls back to 5 instead of blocking the
                    ' save.
                    newSked.Duration = 5
                End Try

                newSked.Frequency = cmbFrequency.Text
                newSked.SkedDate = cmbSkedDate.Text
                Try
                    newSked.Time = Convert.ToInt32(mskTime.Text)
                Catch
                    MsgBox("Invalid Sked Time!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                    Exit Sub
                End Try
                ' Rejects values that are not valid HHMM. For example, 2360 fails because 60 is
                ' over 59, and 2400 fails because it is over 2359.
                If newSked.Time > 2359 Or newSked.Time Mod 100 > 59 Or newSked.Time < 0 Then
                    MsgBox("Invalid Sked Time!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                    Exit Sub
                End If

                If Server.Stations.Length > 0 Then
                    Dim exists As Boolean = False
                    For i As Integer = 0 To Server.Stations.Length - 1
                        ' The chosen station must exactly match an existing station name. The
                        ' combo box text can be typed freely.
                        If Server.Stations(i).StationName = cmbStation.Text Then exists = True : Exit For
                    Next
                    If exists = False Then MsgBox("Invalid Station Name!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error") : Exit Sub
                Else
                    MsgBox("Invalid Station Name!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                    Exit Sub
                End If

                'send to server
                NetSend("DELSKED" & vbNewLine & Server.Stations(stationIndex).StationName & vbNewLine & SkedToString(tempSked))
                NetSend("ADDSKED" & vbNewLine & cmbStation.Text & vbNewLine & SkedToString(newSked))
                Me.Close()
            End If
        End If
    End Sub

End Class
