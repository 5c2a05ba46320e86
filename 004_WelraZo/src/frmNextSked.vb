''' <summary>
''' Shows one schedule entry, chosen by a station index and a sked index, and lets the user open it
''' in the edit form or delete it from the server data. The window's position is restored on load
''' and saved on close.
''' </summary>
Public Class frmNextSked

    ''' <summary>
    ''' Both stay -1 until a caller sets them, and while either is -1, Edit and Delete change
    ''' nothing.
    ''' </summary>
    Public stationIndex As Integer = -1, skedIndex As Integer = -1

    Private Sub frmNextSked_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Top = My.Settings.frmNextSkedY
        Me.Left = My.Settings.frmNextSkedX

        If ServerUp Then lblServerConnection.BackColor = Color.Lime

    End Sub

    Private Sub frmNextSked_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        My.Settings.frmNextSkedY = Me.Top
        My.Settings.frmNextSkedX = Me.Left

        ' Unchecks the main form's toggle so it matches the closed window.
        frmMain.chkNextSked.Checked = False

    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click

        If stationIndex > -1 And skedIndex > -1 Then

            frmEditSked.stationIndex = stationIndex
            frmEditSked.skedIndex = skedIndex

            frmEditSked.Show()
            frmEditSked.Top = Me.Top + 10
            frmEditSked.Left = Me.Left + 10

        End If

    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        If stationIndex > -1 And skedIndex > -1 Then Server.Stations(stationIndex).RemoveSked(skedIndex)

        ' Sends the whole serialized server even when nothing was removed, then flags a redraw.
        NetSend(ServerToString(Server))
        ToRender = True

    End Sub

End Class
