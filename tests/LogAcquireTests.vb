Imports System.Net
Imports System.Net.Sockets
Imports Mono.Data.Sqlite

''' <summary>Log acquire: the device list in vo-CEip.mdb and the logs the marked devices stream.</summary>
Public Class LogAcquireTests

    ''' <summary>
    ''' The device list is a shared form on RibbonMenu, so each call sees the same instance that the
    ''' Log acquire button shows.
    ''' </summary>
    Private Shared Function Devices() As IPDevices
        Return RibbonMenu.FormIPDevLogAcq
    End Function

    Private Shared Function StoredDevices() As String()
        ' The database file has an .mdb name but is opened with the SQLite provider, from the
        ' Documents folder.
        Using cn As New SqliteConnection("Data Source=" & Path.Combine(Ui.Documents, "vo-CE Tools", "database", "vo-CEip.mdb"))
            cn.Open()
            ' The || operator joins the IP and the description into one "IP=description" string
            ' per row, the form that the asserts compare.
            Using cmd As New SqliteCommand("SELECT IP || '=' || DESCRIZIONE FROM IPINFORMATION", cn), r As SqliteDataReader = cmd.ExecuteReader()
                Dim rows As New List(Of String)
                While r.Read()
                    rows.Add(r.GetString(0))
                End While
                Return rows.ToArray()
            End Using
        End Using
    End Function

    <Fact>
    Public Sub ADeviceRowSavedIsInTheTableAndARepeatedIpIsRefused()
        Ui.Run(Sub(menu)
                   menu.LogAcquireBut.PerformClick()
                   ' Counting before the adds keeps the test valid whatever rows earlier runs left
                   ' behind.
                   Dim before As Integer = Devices().Table.Count
                   Ui.AddDevice(Devices(), "10.9.8.7", "Line 1")
                   Ui.AddDevice(Devices(), "10.9.8.7", "Line 2")
                   Assert.Equal({"IP Address 10.9.8.7 already exists. Delete and retry"}, Ui.Messages.ToArray())
                   Assert.Contains("10.9.8.7=Line 1", StoredDevices())
                   ' Both added rows are counted in the table, the refused one included.
                   Assert.Equal(before + 2, Devices().Table.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub AMarkedDevicesStreamLandsInTodaysFileUntilDisconnect()
        ' Port 0 lets the system pick a free port, which the test reads back from LocalEndpoint.
        Dim device As New TcpListener(IPAddress.Loopback, 0)
        device.Start()
        ' Logs go in a folder per IP and per day, named with dd-MM-yyyy; it is removed first so
        ' that the single file expected is this run's.
        Dim folder As String = Path.Combine(Ui.Documents, "vo-CE Tools", "Log", "127.0.0.1", Now.ToString("dd-MM-yyyy"))
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Try
            ' RemotePort is shared and is the port the download calls; the Finally block puts back
            ' 1236.
            LogSettings.RemotePort = CType(device.LocalEndpoint, IPEndPoint).Port.ToString()
            Ui.Run(Sub(menu)
                       menu.LogAcquireBut.PerformClick()
                       Ui.MarkDevices(Devices(), "127.0.0.1")
                       Dim acquire As LogAcquire = Ui.FormOf(Of LogAcquire)()
                       Ui.Click(acquire.DownloadBut)
                       Ui.WaitFor(Function() device.Pending(), "the device to be called")
                       Using peer As TcpClient = device.AcceptTcpClient()
                           Dim data As Byte() = System.Text.Encoding.ASCII.GetBytes("hello device")
                           peer.GetStream().Write(data, 0, data.Length)
                           ' The file must exist before Disconnect, or the check that later data
                           ' is left out would prove nothing.
                           Ui.WaitFor(Function() Directory.Exists(folder) AndAlso Directory.GetFiles(folder).Length = 1, "the log file")
                           Ui.Pump()
                           Ui.Click(acquire.DisconnectBut)
                           Ui.Pump()
                           ' This second write comes after Disconnect, and the final assert shows
                           ' it never reaches the file.
                           peer.GetStream().Write(data, 0, data.Length)
                           Ui.Pump(1000)
                       End Using
                       Assert.Contains("Remote IP 127.0.0.1 connected", acquire.StatusBox1.Items.Cast(Of String))
                       Assert.Empty(Ui.Messages)
                   End Sub)
        Finally
            device.Stop()
            LogSettings.RemotePort = "1236"
        End Try
        ' The files are read only after the listener is stopped and the port setting restored.
        Dim logs As String() = Directory.GetFiles(folder)
        ' The file name is the IP, a dotted day-month-year date and two two-digit fields, ending
        ' in .log.
        Assert.Matches("^127\.0\.0\.1-\d\d\.\d\d\.\d{4}-\d\d\.\d\d\.log$", Path.GetFileName(logs(0)))
        Assert.Equal("hello device", File.ReadAllText(logs(0)))
    End Sub

    <Fact>
    Public Sub DownloadRefusesAMalformedIpAndNoMarkedDevice()
        Ui.Run(Sub(menu)
                   menu.LogAcquireBut.PerformClick()
                   Dim acquire As LogAcquire = Ui.FormOf(Of LogAcquire)()
                   ' The first click comes before any device is marked, so it raises the no-device
                   ' message.
                   Ui.Click(acquire.DownloadBut)
                   ' 300 is beyond the 0 to 255 range of an IPv4 part, so the second click raises
                   ' the format message.
                   Ui.MarkDevices(Devices(), "300.1.1.1")
                   Ui.Click(acquire.DownloadBut)
                   Assert.Equal({"No device selected. Please select an IP Address", "Ip 300.1.1.1 is not in the right format"}, Ui.Messages.ToArray())
               End Sub)
    End Sub
End Class
