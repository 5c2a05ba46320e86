''' <summary>
''' Edits the server's station list, send ports and broadcast IP, reading and writing shared Server
''' state and refreshing frmMain when the window closes. On load, the list and boxes are filled from
''' Server. The add and remove handlers change Server.Stations and lstStations together. On closing,
''' the form rebuilds frmMain's station combo, checks and saves the ports, sets Client.ClientName by
''' matching Client.ClientIP against station IPs, and sets ToRender. Edit passes the selected
''' station's index from Server.FindStation to frmEditStation.
''' </summary>
Public Class frmSetup

    Private Sub frmSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Places the window 25 pixels below and to the right of frmMain's top-left corner.
        Me.Top = frmMain.Top + 25
        Me.Left = frmMain.Left + 25

        If Server.Stations.Length > 0 Then
            For i = 0 To Server.Stations.Length - 1
                ' List entries are station names in the same order as Server.Stations.
                lstStations.Items.Add(Server.Stations(i).StationName)
            Next
        End If

        txtServerSendPort.Text = Server.ServerSendPort.ToString
        txtClientSendPort.Text = Server.ClientSendPort.ToString

        txtBroadcastIP.Text = Server.BroadcastIP
    End Sub

    Private Sub frmSetup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The combo is rebuilt before the port check, so it shows station changes even when
        ' closing is cancelled.
        frmMain.cmbStation.Items.Clear()
        For i = 0 To Server.Stations.Length - 1
            frmMain.cmbStation.Items.Add(Server.Stations(i).StationName)
        Next

        ' The port boxes must hold whole-number text that fits an Int32, or the window stays open
        ' here. The broadcast IP, client name and title below are then not updated.
        If Not Integer.TryParse(txtServerSendPort.Text, Nothing) Or Not Integer.TryParse(txtClientSendPort.Text, Nothing) Then
            MsgBox("Invalid Port!", MsgBoxStyle.Critical, "Error")
            e.Cancel = True
            Exit Sub
        End If
        ' The TryParse check above has passed, so these conversions get Int32 text.
        Server.ServerSendPort = Convert.ToInt32(txtServerSendPort.Text)
        Server.ClientSendPort = Convert.ToInt32(txtClientSendPort.Text)

        Server.BroadcastIP = txtBroadcastIP.Text

        ' This name stays when no station IP equals Client.ClientIP; if several match, the last
        ' one in the array wins.
        Client.ClientName = "NO STATION ASSIGNED"

        If Server.Stations.Length > 0 Then
            For i = 0 To Server.Stations.Length - 1
                If Server.Stations(i).StationIP = Client.ClientIP Then
                    Client.ClientName = Server.Stations(i).StationName
                End If
            Next
        End If

        frmMain.Text = "OBREVEL Scheduler - Server - " & Client.ClientName

        ' The placeholder name is never shown in the combo, which is left blank instead.
        If Client.ClientName <> "NO STATION ASSIGNED" Then
            frmMain.cmbStation.Text = Client.ClientName
        Else
            frmMain.cmbStation.Text = ""
        End If

        ' Set only after the ports parse and the settings are saved.
        ToRender = True
    End Sub

    Private Sub cmdAddStation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddStation.Click
        ' A new station is rejected if its name or IP exactly equals any existing station's; an
        ' empty name or IP is not rejected here.
        If Server.Stations.Length > 0 Then
            For i = 0 To Server.Stations.Length - 1
                If Server.Stations(i).StationName = txtStationName.Text Then
                    MsgBox("Station with this name already exists.", MsgBoxStyle.Critical, "Error")
                    Exit Sub
                ElseIf Server.Stations(i).StationIP = mskStationIP.Text Then
                    MsgBox("Station with this IP already exists.", MsgBoxStyle.Critical, "Error")
                    Exit Sub
                End If
            Next
        End If

        ' The returned index is used to read back the stored name for the list box.
        Dim StationIndex As Integer = Server.AddStation(txtStationName.Text, mskStationIP.Text)

        txtStationName.Text = ""
        mskStationIP.Text = ""

        lstStations.Items.Add(Server.Stations(StationIndex).StationName)

        txtStationName.Focus()
    End Sub

    Private Sub mskStationIP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskStationIP.KeyPress
        'check if enter key was pressed
        If Asc(e.KeyChar) = Keys.Enter Then
            If Server.Stations.Length > 0 Then
                For i = 0 To Server.Stations.Length - 1
                    If Server.Stations(i).StationName = txtStationName.Text Then
                        MsgBox("Station with this name already exists.", MsgBoxStyle.Critical, "Error")
                        Exit Sub
                    ElseIf Server.Stations(i).StationIP = mskStationIP.Text Then
                        MsgBox("Station with this IP already exists.", MsgBoxStyle.Critical, "Error")
                        Exit Sub
                    End If
                Next
            End If

            Dim StationIndex As Integer = Server.AddStation(txtStationName.Text, mskStationIP.Text)

            txtStationName.Text = ""
            mskStationIP.Text = ""

            lstStations.Items.Add(Server.Stations(StationIndex).StationName)

            txtStationName.Focus()

            ' Marks the Enter key as handled, so the control does no further processing of it.
            e.Handled = True
        End If
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' With no selection, CStr of Nothing gives an empty string, which is passed to
        ' FindStation.
        frmEditStation.stationIndex = Server.FindStation(CStr(lstStations.SelectedItem))
        frmEditStation.Show()
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        For i = 0 To Server.Stations.Length - 1
            ' Only the first station whose name equals the selection is handled; Exit Sub ends the
            ' search after the prompt, so No and Cancel both leave it unchanged.
            If Server.Stations(i).StationName = lstStations.SelectedItem Then
                Dim Result As MsgBoxResult = MsgBox("Are you sure you want to delete station " & Server.Stations(i).StationName & "?" & vbNewLine & "All skeds for this station will be PERMANENTLY DELETED", MsgBoxStyle.YesNoCancel, "Are you sure?")
                If Result = MsgBoxResult.Yes Then
                    ' The list entry is removed first, while Stations(i) still refers to the
                    ' station being deleted.
                    lstStations.Items.Remove(Server.Stations(i).StationName)
                    Server.RemoveStation(Server.Stations(i).StationName)
                End If

                Exit Sub
            End If
        Next
    End Sub

    Private Sub lstStations_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstStations.KeyDown
        ' The Delete key on the list repeats cmdRemove's confirm-and-remove steps.
        If e.KeyCode = Keys.Delete Then
            For i = 0 To Server.Stations.Length - 1
                If Server.Stations(i).StationName = lstStations.SelectedItem Then
                    Dim Result As MsgBoxResult = MsgBox("Are you sure you want to delete station " & Server.Stations(i).StationName & "?" & vbNewLine & "All skeds for this station will be PERMANENTLY DELETED", MsgBoxStyle.YesNoCancel, "Are you sure?")
                    If Result = MsgBoxResult.Yes Then
                        lstStations.Items.Remove(Server.Stations(i).StationName)
                        Server.RemoveStation(Server.Stations(i).StationName)
                    End If

                    Exit Sub
                End If
            Next
        End If
    End Sub
End Class
