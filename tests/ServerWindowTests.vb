Imports System.IO
Imports HamSchedulerServer
Imports Xunit

''' <summary>
''' 002's window as the program shows it: its default instance, with its Load.
''' </summary>
Public Class ServerWindowTests

    <Fact>
    Public Sub ListsStationsAndKeepsOneAddedInSetup()
        Using folder As New TempFolder
            ' The file is written first and Server is cleared, so Show must load both stations
            ' from the file.
            Dim before As clsServer = SkedDataTests.TwoStations()
            File.WriteAllText("ServerData.ini", ServerToString(before))
            Server = New clsServer
            Dim main As frmMain = Global.HamSchedulerServer.My.MyProject.Forms.frmMain
            main.Show()

            Assert.Equal({"ALPHA", "BRAVO"}, main.cmbStation.Items.Cast(Of String))
            ' The label shows the address that GetLocalIPAddress finds.
            Assert.Equal("Server IP: " & main.GetLocalIPAddress(), main.lblServerIP.Text)

            Dim setup As frmSetup = Global.HamSchedulerServer.My.MyProject.Forms.frmSetup
            setup.Show()
            Assert.Equal({"ALPHA", "BRAVO"}, setup.lstStations.Items.Cast(Of String))
            setup.txtStationName.Text = "CHARLIE"
            setup.mskStationIP.Text = "10.0.0.3"
            setup.cmdAddStation.PerformClick()
            setup.Close()
            main.Close()

            ' Closing saved the file with CHARLIE appended. After CHARLIE is removed and IPAddress
            ' is copied from before, leaving IPAddress out of the comparison, the text must match
            ' the original.
            Dim after As clsServer = StringToServer(File.ReadAllText("ServerData.ini"))
            Assert.Equal({"ALPHA", "BRAVO", "CHARLIE"}, after.Stations.Select(Function(s) s.StationName))
            after.RemoveStation("CHARLIE")
            after.IPAddress = before.IPAddress
            Assert.Equal(ServerToString(before), ServerToString(after))
        End Using
    End Sub

End Class
