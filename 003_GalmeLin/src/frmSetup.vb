''' <summary>
''' Shows and edits the server IP address and the two send ports held on Server, opening 25 pixels
''' below and right of frmMain. Cancel closes without writing. Save writes all three values back,
''' but only after both port fields parse as integers.
''' </summary>
Public Class frmSetup

    Private Sub frmSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Me.Top = frmMain.Top + 25
        Me.Left = frmMain.Left + 25

        mskServerIP.Text = Server.IPAddress
        txtServerSendPort.Text = Server.ServerSendPort.ToString
        txtClientSendPort.Text = Server.ClientSendPort.ToString

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Empty or non-numeric port text keeps the window open and writes nothing back.
        If Not Integer.TryParse(txtServerSendPort.Text, Nothing) Or Not Integer.TryParse(txtClientSendPort.Text, Nothing) Then
            MsgBox("Invalid Port!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End If
        ' The IP text is stored as typed; no address format check happens here.
        Server.IPAddress = mskServerIP.Text
        ' Convert.ToInt32 gets the same text that Integer.TryParse has just accepted.
        Server.ServerSendPort = Convert.ToInt32(txtServerSendPort.Text)
        Server.ClientSendPort = Convert.ToInt32(txtClientSendPort.Text)

        Me.Close()

    End Sub


End Class
