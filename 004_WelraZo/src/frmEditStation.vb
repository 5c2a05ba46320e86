''' <summary>
''' Edits one entry of Server.Stations, chosen by stationIndex. Load copies the station's name, IP
''' and frequencies into the controls. Adding or deleting a frequency writes to the station at once.
''' Closing checks the new name and IP against every station, cancels the close on a clash, and
''' otherwise writes both back and renames the matching entry in frmSetup.lstStations.
''' </summary>
Public Class frmEditStation
    ''' <summary>
    ''' Load indexes Server.Stations with this value, so the caller must set a valid index before
    ''' showing the form.
    ''' </summary>
    Public stationIndex As Integer = -1

    Private Sub frmEditStation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = frmSetup.Top + 25
        Me.Left = frmSetup.Left + 25

        txtStationName.Text = Server.Stations(stationIndex).StationName
        mskStationIP.Text = Server.Stations(stationIndex).StationIP

        Dim i As Integer

        For i = 0 To Server.Stations(stationIndex).Frequencies.Count - 1
            lstFrequencies.Items.Add(Server.Stations(stationIndex).Frequencies(i))
        Next i
    End Sub

    Private Sub frmEditStation_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim i As Integer
        Dim stationNameIndex As Integer

        ' Returning keeps the form open and the old name and IP in force, but frequency
        ' edits were written to the station as they were made.
        If txtStationName.Text <> Server.Stations(stationIndex).StationName Then
            ' The loop also visits the edited station, but it cannot match because its stored name
            ' differs from the new text.
            For i = 0 To Server.Stations.Length - 1
                If Server.Stations(i).StationName = txtStationName.Text Then
                    MsgBox("Station with this name already exists.", MsgBoxStyle.Critical, "Error")
                    e.Cancel = True
                    Return
                End If
            Next i
        End If

        If mskStationIP.Text <> Server.Stations(stationIndex).StationIP Then
            For i = 0 To Server.Stations.Length - 1
                If Server.Stations(i).StationIP = mskStationIP.Text Then
                    MsgBox("Station with this IP already exists.", MsgBoxStyle.Critical, "Error")
                    e.Cancel = True
                    Return
                End If
            Next i
        End If

        ' The list entry is found by the old name, so this lookup must run before the name is
        ' overwritten below.
        stationNameIndex = frmSetup.lstStations.Items.IndexOf(Server.Stations(stationIndex).StationName)
        frmSetup.lstStations.Items(stationNameIndex) = txtStationName.Text

        Server.Stations(stationIndex).StationName = txtStationName.Text

        Server.Stations(stationIndex).StationIP = mskStationIP.Text


    End Sub

    Private Sub lstFrequencies_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstFrequencies.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Frequencies can hold repeated values, since adding never checks, so this removes
            ' only the first match.
            Server.Stations(stationIndex).Frequencies.Remove(lstFrequencies.SelectedItem)
            lstFrequencies.Items.Remove(lstFrequencies.SelectedItem)

        End If
    End Sub

    Private Sub cmdAddFrequency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddFrequency.Click
        ' The text is stored as typed, and an empty value is added too.
        Server.Stations(stationIndex).Frequencies.Add(txtAddFrequency.Text)
        lstFrequencies.Items.Add(txtAddFrequency.Text)
        txtAddFrequency.Text = ""
    End Sub

    Private Sub txtAddFrequency_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddFrequency.KeyPress
        ' Asc of Enter equals Keys.Enter (13). Setting Handled stops the key from reaching the
        ' text box.
        If Asc(e.KeyChar) = Keys.Enter Then
            Server.Stations(stationIndex).Frequencies.Add(txtAddFrequency.Text)
            lstFrequencies.Items.Add(txtAddFrequency.Text)
            txtAddFrequency.Text = ""
            e.Handled = True
        End If
    End Sub
End Class
