Imports System.Net
Imports System.Net.Sockets

''' <summary>The Supervisor tab: a message and a sound sample sent to the marked devices.</summary>
Public Class SupervisorTests

    ''' <summary>Devices on this machine's loopback addresses, all on the device port of LogSettings.</summary>
    Private Shared Function Peers(ByVal ParamArray ips As String()) As TcpListener()
        ' Port 0 makes the first listener take a free port. Each later address reuses that port,
        ' which works because each device has its own loopback address, and the shared port
        ' becomes LogSettings.RemotePort.
        Dim port As Integer = 0
        Dim result As New List(Of TcpListener)
        For Each ip As String In ips
            Dim l As New TcpListener(IPAddress.Parse(ip), port)
            l.Start()
            port = CType(l.LocalEndpoint, IPEndPoint).Port
            result.Add(l)
        Next
        LogSettings.RemotePort = port.ToString()
        Return result.ToArray()
    End Function

    ''' <summary>What a peer receives from the one connection it accepts, until the program closes it.</summary>
    Private Shared Function Received(ByVal peer As TcpListener) As Byte()
        ' Accepts one connection and collects bytes until Receive returns 0, which happens only
        ' when the program closes its end.
        Ui.WaitFor(Function() peer.Pending(), "a call on " & peer.LocalEndpoint.ToString())
        Using c As TcpClient = peer.AcceptTcpClient(), all As New MemoryStream()
            Dim buffer(4095) As Byte
            Do
                ' The program works on this thread, so the test waits by pumping, not by blocking.
                Ui.WaitFor(Function() c.Client.Poll(0, SelectMode.SelectRead), "data on " & peer.LocalEndpoint.ToString())
                Dim n As Integer = c.Client.Receive(buffer)
                ' Zero bytes means the program closed the connection, so everything gathered is
                ' returned.
                If n = 0 Then Return all.ToArray()
                all.Write(buffer, 0, n)
            Loop
        End Using
    End Function

    <Fact>
    Public Sub AMessageReachesEachMarkedDeviceInTheStartAndStopTags()
        Dim devices As TcpListener() = Peers("127.0.0.1", "127.0.0.2", "127.0.0.3")
        Try
            Ui.Run(Sub(menu)
                       Ui.DropFile(menu, Ui.CopyOfDefaults("MessagePlant"))
                       menu.MessengerBut.PerformClick()
                       Ui.EnsureDevices(RibbonMenu.FormIPDevMes, "127.0.0.3")
                       Ui.MarkDevices(RibbonMenu.FormIPDevMes, "127.0.0.1", "127.0.0.2")
                       Dim messenger As Messenger = Ui.FormOf(Of Messenger)()
                       messenger.MessageTxt.Text = "Go to bay 4"
                       Ui.Click(messenger.SendBut)
                       For Each peer As TcpListener In devices.Take(2)
                           ' Each marked device receives the text in ASCII between << and >>.
                           Assert.Equal("<<Go to bay 4>>", System.Text.Encoding.ASCII.GetString(Received(peer)))
                       Next
                       ' The status box gets one "Sent to device" line per device, so two such
                       ' lines mean both sends have ended.
                       Ui.WaitFor(Function() messenger.StatusBox.Items.Cast(Of String).Count(Function(s) s.StartsWith("Sent to device")) = 2, "both sends")
                       Assert.False(devices(2).Pending())
                       Assert.Empty(Ui.Messages)
                   End Sub)
        Finally
            ' The listeners are stopped in Finally so the shared port is released even when an
            ' assertion fails.
            Array.ForEach(devices, Sub(d) d.Stop())
        End Try
    End Sub

    <Fact>
    Public Sub MessengerReportsAnEmptyMessageNoMarkedDeviceABadIpAndARefusedConnection()
        Peers("127.0.0.1")(0).Stop()
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, Ui.CopyOfDefaults("NoMessagePlant"))
                   menu.MessengerBut.PerformClick()
                   Dim messenger As Messenger = Ui.FormOf(Of Messenger)()
                   Ui.Click(messenger.SendBut)
                   messenger.MessageTxt.Text = "Hello"
                   Ui.Click(messenger.SendBut)
                   Ui.MarkDevices(RibbonMenu.FormIPDevMes, "300.1.1.1", "127.0.0.1")
                   Ui.Click(messenger.SendBut)
                   Assert.Equal({"Write the message to send.", "No device selected. Please select an IP Address", "Ip 300.1.1.1 is not in the right format"}, Ui.Messages.ToArray())
                   Ui.WaitFor(Function() messenger.StatusBox.Items.Cast(Of String).Any(Function(s) s.StartsWith("Error connecting to the device 127.0.0.1")), "the refusal")
               End Sub)
    End Sub

    <Fact>
    Public Sub ASoundSamplesBytesReachTheMarkedDevice()
        Dim devices As TcpListener() = Peers("127.0.0.1")
        Dim sample As String = Path.Combine(Ui.Documents, "beep.raw")
        ' The bytes 0 to 255 cover every byte value, so any change to binary data in transit fails
        ' the comparison.
        Dim bytes As Byte() = Enumerable.Range(0, 256).Select(Function(b) CByte(b)).ToArray()
        File.WriteAllBytes(sample, bytes)
        Try
            Ui.Run(Sub(menu)
                       Ui.DropFile(menu, Ui.CopyOfDefaults("SamplePlant"))
                       menu.AudioSampBut.PerformClick()
                       Ui.MarkDevices(RibbonMenu.FormIPDevStoSouSam, "127.0.0.1")
                       Dim store As StoreSoundSamples = Ui.FormOf(Of StoreSoundSamples)()
                       ' The sample is picked in the OpenProject dialog from the Documents folder.
                       ' StoreSoundSamples.Folder must then be that folder.
                       Ui.OnDialog(Of OpenProject)(Sub(f)
                                                       f.ExpTree.ExpandANode(Ui.Documents)
                                                       f.lv1.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "beep.raw").Selected = True
                                                       Ui.Raise(f.lv1, "OnDoubleClick", EventArgs.Empty)
                                                   End Sub)
                       Ui.Click(store.SelectBut)
                       Assert.Equal(Ui.Documents, StoreSoundSamples.Folder)
                       Ui.Click(store.SendBut)
                       ' The device must receive the exact file contents, with nothing added
                       ' around them.
                       Assert.Equal(bytes, Received(devices(0)))
                   End Sub)
        Finally
            devices(0).Stop()
        End Try
    End Sub
End Class
