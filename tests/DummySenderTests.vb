Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports Xunit

Public Class DummySenderTests

    ''' <summary>
    ''' Runs DummySender.exe from the test output folder under mono. Both stdin and stdout are
    ''' redirected so a test can type lines and read the replies. UseShellExecute must be False, or
    ''' redirection is not allowed.
    ''' </summary>
    Private Shared Function StartSender() As Process
        Dim info As New ProcessStartInfo("mono", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DummySender.exe"))
        info.UseShellExecute = False
        info.RedirectStandardInput = True
        info.RedirectStandardOutput = True
        Return Process.Start(info)
    End Function

    <Fact>
    Public Sub SendsEachTypedLineAsOneDatagram()
        ' The second address is the loopback network's broadcast address, as a subnet's would be.
        For Each address As String In {"127.0.0.1", "127.255.255.255"}
            ' Port 0 lets the OS pick a free port, which is then passed to the sender as its
            ' target. Listening on Any also accepts datagrams sent to the loopback broadcast
            ' address.
            Using receiver As New UdpClient(New IPEndPoint(IPAddress.Any, 0))
                ' With ten seconds set, Receive throws instead of hanging forever when no datagram
                ' arrives.
                receiver.Client.ReceiveTimeout = 10000
                Dim port As Integer = CType(receiver.Client.LocalEndPoint, IPEndPoint).Port
                Dim sender As Process = StartSender()
                Try
                    ' The order the test relies on is address, then port, then each line to send.
                    ' Flush pushes all four lines to the child at once.
                    sender.StandardInput.WriteLine(address)
                    sender.StandardInput.WriteLine(port.ToString)
                    sender.StandardInput.WriteLine("first line")
                    sender.StandardInput.WriteLine("DELSKED")
                    sender.StandardInput.Flush()

                    ' Two output lines come before the broadcast notice; they are read and
                    ' discarded so that only the third line is checked.
                    sender.StandardOutput.ReadLine()
                    sender.StandardOutput.ReadLine()
                    Assert.Equal("Broadcasting on " & address & " port " & port.ToString, sender.StandardOutput.ReadLine())
                    Dim remote As New IPEndPoint(IPAddress.Any, 0)
                    ' Each typed line must arrive as its own datagram, in the order typed, with no
                    ' line ending added. Receive overwrites remote with the sender's endpoint.
                    Assert.Equal("first line", Encoding.ASCII.GetString(receiver.Receive(remote)))
                    Assert.Equal("DELSKED", Encoding.ASCII.GetString(receiver.Receive(remote)))
                Finally
                    ' Killing a child that is still running keeps a failed assertion from leaving
                    ' it blocked on stdin.
                    If Not sender.HasExited Then sender.Kill()
                End Try
            End Using
        Next
    End Sub

    <Fact>
    Public Sub PortThatIsNotANumberIsRefused()
        Dim sender As Process = StartSender()
        Try
            sender.StandardInput.WriteLine("127.0.0.1")
            ' "abc" is given where the port goes, and the third output line must then be "Invalid
            ' port".
            sender.StandardInput.WriteLine("abc")
            sender.StandardInput.Flush()
            sender.StandardOutput.ReadLine()
            sender.StandardOutput.ReadLine()
            Assert.Equal("Invalid port", sender.StandardOutput.ReadLine())
        Finally
            If Not sender.HasExited Then sender.Kill()
        End Try
    End Sub

End Class
