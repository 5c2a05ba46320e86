''' <summary>
''' Shows one schedule entry, chosen by stationIndex and skedIndex, and lets the user edit or delete
''' it. The indices stay -1 until a caller sets them. Edit and delete run only while ServerConnected
''' is true and MissedPings is at most three. The window position is loaded from and saved to
''' My.Settings. Closing the window unchecks frmMain.chkNextSked.
''' </summary>
Public Class frmNextSked
    Public stationIndex As Integer = -1
    Public skedIndex As Integer = -1

    Private Sub frmNextSked_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = My.Settings.frmNextSkedY
        Me.Left = My.Settings.frmNextSkedX

        ' The label turns lime only in the connected case; otherwise it keeps its designer color.
        If ServerConnected = True And MissedPings <= 3 Then

            lblServerConnection.BackColor = Color.Lime

        End If

    End Sub

    Private Sub frmNextSked_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        My.Settings.frmNextSkedY = Me.Top
        My.Settings.frmNextSkedX = Me.Left
        'Tell frmMain that the checkbox is not checked
        frmMain.chkNextSked.Checked = False

    End Sub
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click

        If ServerConnected = False Or MissedPings > 3 Then

            MsgBox("Cannot Edit - Server not connected")

        Else

            ' -1 means nothing is selected, so both indices must be set before frmEditSked is
            ' opened.
            If stationIndex > -1 And skedIndex > -1 Then
                frmEditSked.stationIndex = stationIndex
                frmEditSked.skedIndex = skedIndex
                frmEditSked.Show()
                ' frmEditSked is shown first and then placed 10 pixels below and right of this
                ' window.
                frmEditSked.Top = Me.Top + 10
                frmEditSked.Left = Me.Left + 10

            End If

        End If
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        If ServerConnected = False Or MissedPings > 3 Then
            MsgBox("Cannot Delete - Server not connected")

        ElseIf stationIndex > -1 And skedIndex > -1 Then
            ' The message is three CRLF-separated parts: the DELSKED command, the station name and
            ' the serialized sked.
            NetSend("DELSKED" & vbCrLf & Server.Stations(stationIndex).StationName & vbCrLf & SkedToString(Server.Stations(stationIndex).Skeds(skedIndex)))
        End If
    End Sub


End Class
