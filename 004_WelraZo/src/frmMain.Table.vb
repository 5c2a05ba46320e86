' Keeps the sked table and the Next Sked window in step with Server's station list for the station
' chosen in cmbStation. The scroll handlers and timers only move displayPosition and set ToRender,
' and tmrRender then calls Render on the form's own thread. Render and tmrUpdate_Tick both sort
' the station's skeds in place before indexing them, so displayPosition, the table rows and
' frmNextSked.skedIndex all count positions in sorted order. tmrUpdate_Tick picks the next sked
' for this client's own station, and RenderNextSked fills the separate window from that pick.
Imports System.Net

''' <summary>
''' The sked table, its scrolling and the Next Sked window, as the server and the client both show
''' them.
''' </summary>
Partial Public Class frmMain

    Private Sub cmdDown_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdDown.MouseDown
        Dim index As Integer
        index = Server.FindStation(cmbStation.Text)
        If index < 0 Then Exit Sub
        ' Scrolling down stops once the skeds from displayPosition on fit in the 14 visible rows:
        ' with 20 skeds the offset can reach 6, which shows skeds 6 to 19.
        If Server.Stations(index).Skeds.Length - displayPosition <= 14 Then
            Exit Sub
        End If
        displayPosition = displayPosition + 1
        ToRender = True
        ' While the button is held, tmrDown repeats the step until mouse up or leave turns it off
        ' again.
        tmrDown.Enabled = True
    End Sub

    Private Sub cmdDown_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDown.MouseLeave
        tmrDown.Enabled = False
    End Sub

    Private Sub cmdDown_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdDown.MouseUp
        tmrDown.Enabled = False
    End Sub

    Private Sub cmdUp_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdUp.MouseDown
        ' Going up needs no station lookup; the offset is only clamped at zero.
        displayPosition = displayPosition - 1
        If displayPosition < 0 Then displayPosition = 0
        ToRender = True
        tmrUp.Enabled = True
    End Sub

    Private Sub cmdUp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUp.MouseLeave
        tmrUp.Enabled = False
    End Sub

    Private Sub cmdUp_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdUp.MouseUp
        tmrUp.Enabled = False
    End Sub

    Private Sub frmMain_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        Dim index As Integer
        ' A negative Delta is the wheel turned down, toward later skeds, with the same 14-row
        ' limit as cmdDown.
        If e.Delta < 0 Then
            index = Server.FindStation(cmbStation.Text)
            If index < 0 Then Exit Sub
            If Server.Stations(index).Skeds.Length - displayPosition <= 14 Then
                Exit Sub
            End If
            displayPosition = displayPosition + 1
            ToRender = True
        ElseIf e.Delta > 0 And displayPosition <> 0 Then
            displayPosition = displayPosition - 1
            If displayPosition < 0 Then displayPosition = 0
            ToRender = True
        End If
    End Sub

    Private Sub tmrUp_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUp.Tick
        displayPosition = displayPosition - 1
        If displayPosition < 0 Then displayPosition = 0
        ToRender = True
    End Sub

    Private Sub tmrDown_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDown.Tick
        Dim index As Integer
        index = Server.FindStation(cmbStation.Text)
        If index < 0 Then Exit Sub
        If Server.Stations(index).Skeds.Length - displayPosition <= 14 Then
            Exit Sub
        End If
        displayPosition = displayPosition + 1
        ToRender = True
    End Sub

    Private Sub chkNextSked_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNextSked.CheckedChanged
        If chkNextSked.Checked Then
            frmNextSked.Show()
            ToRender = True
        Else
            frmNextSked.Close()
        End If
    End Sub

    Public Sub Render()
        ' With no station chosen nothing is redrawn and no error box appears.
        If cmbStation.Text = "" Then Exit Sub
        Dim index As Integer
        Dim y_end As Integer
        index = Server.FindStation(cmbStation.Text)
        If index = -1 Then
            MsgBox("Invalid Station - Cannot Display Skeds", vbCritical, "Error")
        Else
            ' The sort reorders the shared array itself, so an index taken before a sort can point
            ' at a different sked after it.
            Array.Sort(Server.Stations(index).Skeds)
            ' y_end is the index of the last sked to draw: all of them when there are fewer than
            ' 14, else the 14 from displayPosition on, so offset 3 draws skeds 3 to 16.
            If Server.Stations(index).Skeds.Length < 14 Then
                y_end = Server.Stations(index).Skeds.Length - 1
            Else
                y_end = 13 + displayPosition
            End If
            ' TableArray holds four columns of 14 cells starting at 0, 14, 28 and 42; every cell
            ' is blanked first so that rows left from a longer list clear.
            For i = 0 To 13
                TableArray(i).Text = ""
                TableArray(i + 14).Text = ""
                TableArray(i + 28).Text = ""
                TableArray(i + 42).Text = ""
                TableArray(i).BackColor = Color.White
                TableArray(i + 14).BackColor = Color.White
                TableArray(i + 28).BackColor = Color.White
                TableArray(i + 42).BackColor = Color.White
            Next
            For i = 0 To y_end - displayPosition
                Dim tempIndex As Integer = i + displayPosition
                ' A row whose tempIndex runs past the end of the array throws here and stays
                ' blank, as when skeds were removed after scrolling down.
                Try
                    TableArray(i).Text = Server.Stations(index).Skeds(tempIndex).SkedDate
                    TableArray(i + 14).Text = TimeToString(Server.Stations(index).Skeds(tempIndex).Time, Server.Stations(index).Skeds(tempIndex).Duration)
                    TableArray(i + 28).Text = Server.Stations(index).Skeds(tempIndex).Frequency
                    TableArray(i + 42).Text = Server.Stations(index).Skeds(tempIndex).Callsign
                    ' The highlight follows frmNextSked.skedIndex only while tracking in time and
                    ' only on the client's own station, the one that index is worked out for.
                    If ((tempIndex = frmNextSked.skedIndex) And chkTrackInTime.Checked = True) And cmbStation.Text = Client.ClientName Then
                        TableArray(i).BackColor = Color.Yellow
                        TableArray(i + 14).BackColor = Color.Yellow
                        TableArray(i + 28).BackColor = Color.Yellow
                        TableArray(i + 42).BackColor = Color.Yellow
                    End If
                Catch ex As Exception
                End Try
            Next
            If displayPosition > 0 Then
                cmdUp.Enabled = True
            Else
                cmdUp.Enabled = False
            End If
            ' The arrows are enabled by the same tests that the scroll handlers use.
            If Server.Stations(index).Skeds.Length - displayPosition > 14 Then
                cmdDown.Enabled = True
            Else
                cmdDown.Enabled = False
            End If
        End If
    End Sub

    Public Sub RenderNextSked()
        Try
            ' If FindStation gives -1, indexing Stations throws, the Try ends the call, and the
            ' window keeps its old text.
            If chkNextSked.Checked = True And Client.ClientName <> "NO STATION ASSIGNED" Then
                frmNextSked.stationIndex = Server.FindStation(Client.ClientName)
                ' An empty list or a skedIndex of -1 blanks every field, and skedIndex is set to
                ' -1 so that Render highlights no row.
                If Server.Stations(frmNextSked.stationIndex).Skeds.Length > 0 And frmNextSked.skedIndex <> -1 Then
                    frmNextSked.txtCallsign.Text = Server.Stations(frmNextSked.stationIndex).Skeds(frmNextSked.skedIndex).Callsign
                    frmNextSked.txtFrequemcy.Text = Server.Stations(frmNextSked.stationIndex).Skeds(frmNextSked.skedIndex).Frequency
                    frmNextSked.txtSkedDate.Text = Server.Stations(frmNextSked.stationIndex).Skeds(frmNextSked.skedIndex).SkedDate
                    frmNextSked.mskTime.Text = TimeToString(Server.Stations(frmNextSked.stationIndex).Skeds(frmNextSked.skedIndex).Time, Server.Stations(frmNextSked.stationIndex).Skeds(frmNextSked.skedIndex).Duration)
                Else
                    frmNextSked.txtCallsign.Text = ""
                    frmNextSked.txtFrequemcy.Text = ""
                    frmNextSked.txtSkedDate.Text = ""
                    frmNextSked.mskTime.Text = ""
                    frmNextSked.skedIndex = -1
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    Function GetLocalIPAddress() As String

        ' The host name is got by resolving "LocalHost", then resolved again for its addresses,
        ' and the first of these is returned in dotted form.
        Dim MyHostEntry As IPHostEntry = Dns.GetHostByName("LocalHost")

        Dim HostEntry As IPHostEntry = Dns.GetHostByName(MyHostEntry.HostName)

        Dim RawLocalAddress() As Byte = HostEntry.AddressList(0).GetAddressBytes
        Return RawLocalAddress(0).ToString & "." & _
               RawLocalAddress(1).ToString & "." & _
               RawLocalAddress(2).ToString & "." & _
         RawLocalAddress(3).ToString
    End Function

    Private Sub tmrRender_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRender.Tick
        If ToRender Then
            ' Clearing the flag before Render means a change flagged while Render runs is drawn on
            ' the next tick rather than lost.
            ToRender = False
            Render()
        End If
    End Sub

    Private Sub tmrUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdate.Tick
        ' Without tracking in time, the first sked in sorted order is always the one shown as
        ' next.
        If chkTrackInTime.Checked = False Then
            Dim index As Integer = Server.FindStation(Client.ClientName)
            If index = -1 Then Exit Sub
            Array.Sort(Server.Stations(index).Skeds)
            frmNextSked.skedIndex = 0
            frmNextSked.stationIndex = index
            Me.RenderNextSked()
        Else
            If Client.ClientName <> "NO STATION ASSIGNED" Then
                Dim index As Integer = Server.FindStation(Client.ClientName)
                If index = -1 Then Exit Sub
                Array.Sort(Server.Stations(index).Skeds)

                ' today is the day's English name, such as "Monday", and a sked applies when its
                ' SkedDate text contains it; times are compared in UTC as HHMM.
                Dim today As String = System.DateTime.UtcNow.DayOfWeek.ToString
                Dim timenow As Integer = System.DateTime.UtcNow.Hour * 100 + System.DateTime.UtcNow.Minute
                ' -1 stays when none of today's skeds has ended, and RenderNextSked then shows
                ' blank fields.
                frmNextSked.skedIndex = -1
                frmNextSked.stationIndex = index
                ' Each of today's skeds whose end has passed moves the pick to the one after it,
                ' so if skeds 0 and 2 are today's and both have ended, the pick is 3.
                For i = 0 To Server.Stations(index).Skeds.Length - 1
                    Dim sked As clsSked = Server.Stations(index).Skeds(i)
                    If sked.SkedDate.Contains(today) Then
                        ' The end is the last four digits of TimeToString: a start of 930 with 45
                        ' minutes ends at 1015, so at 1020 that sked counts as over.
                        If Convert.ToInt32(TimeToString(sked.Time, sked.Duration).Substring(4, 4)) < timenow Then
                            frmNextSked.skedIndex = i + 1
                            Try
                                ' Adding zero only tests whether sked i + 1 exists; when the ended
                                ' sked is the last in the array, the pick stays on it.
                                Server.Stations(index).Skeds(i + 1).Time += 0
                            Catch ex As Exception
                                frmNextSked.skedIndex = i
                            End Try
                        End If
                    End If
                Next
                Me.RenderNextSked()
                ' The table is redrawn so its highlight moves with the new pick.
                ToRender = True
            End If
        End If
    End Sub
End Class
