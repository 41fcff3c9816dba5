Imports System.Net
Imports System.Net.Sockets

''' <summary>The Log tab: a log file's records, the on-line and simulation servers, go to line and search.</summary>
Public Class LogTests

    ''' <summary>A record of a vo-CE log: type byte, 19 characters of time, 8 of length, then UTF-8 text.</summary>
    Private Shared Function Record(ByVal type As Char, ByVal phrase As String) As Byte()
        ' The length field counts UTF-8 bytes, not characters, so it matches the body that
        ' follows.
        Dim body As Byte() = System.Text.Encoding.UTF8.GetBytes(phrase)
        ' The header is ASCII: "3" with "status ok" gives 1 + 19 + "00000009", 28 bytes, then 9
        ' bytes of body, 37 in all.
        Return System.Text.Encoding.ASCII.GetBytes(type & "2026-12-15 01:00:00" & body.Length.ToString("00000000")).Concat(body).ToArray()
    End Function

    Private Shared Function SampleLog() As String
        Dim file1 As String = Path.Combine(Ui.Documents, "sample.log")
        ' Types 1, 2, 3 and Z give one record of each kind the view names Server, Client, Status
        ' and Log, and two Server records let Play and Reply move between them.
        File.WriteAllBytes(file1, Record("1"c, "WELCOME SERVER LINE").Concat(Record("2"c, "client answer")).Concat(Record("3"c, "status ok")).
                                  Concat(Record("1"c, "SECOND SERVER")).Concat(Record("Z"c, "log line search-me")).ToArray())
        Return file1
    End Function

    Private Shared Function Lines(ByVal view As ViewLog) As String()
        ' Each row becomes its first four columns joined by "|": row number, type name, time and
        ' text.
        Return view.lstViewLog.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Take(4).Select(Function(s) s.Text))).ToArray()
    End Function

    ''' <summary>Sets the ports and the remote address in LogSettings, as the user does.</summary>
    Private Shared Sub Settings(ByVal menu As RibbonMenu, ByVal localPort As Integer, ByVal remotePort As Integer)
        Ui.OnDialog(Of LogSettings)(Sub(f)
                                        ' The dialog fades in; the user clicks once it stands.
                                        Ui.WaitFor(Function() f.Opacity >= 1, "the settings to fade in")
                                        f.TxtLocPort.Text = localPort.ToString()
                                        f.TxtRemPort.Text = remotePort.ToString()
                                        Ui.Click(f.SaveBut)
                                    End Sub)
        ' The button opens LogSettings, which the handler above fills in.
        menu.LSettingsBut.PerformClick()
    End Sub

    <Fact>
    Public Sub OpenLogListsTheRecordsWithTypeTimeAndText()
        Dim log As String = SampleLog()
        Ui.Run(Sub(menu)
                   Ui.OnDialog(Of OpenProject)(Sub(f)
                                                   ' The picker is opened on the log's folder so that
                                                   ' sample.log is among its items.
                                                   f.ExpTree.ExpandANode(Path.GetDirectoryName(log))
                                                   f.lv1.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "sample.log").Selected = True
                                                   Ui.Raise(f.lv1, "OnDoubleClick", EventArgs.Empty)
                                               End Sub)
                   menu.OpenLogBut.PerformClick()
                   ' Rows are numbered from 1, and type Z is shown as Log.
                   Assert.Equal({"1|Server|2026-12-15 01:00:00|WELCOME SERVER LINE", "2|Client|2026-12-15 01:00:00|client answer",
                                 "3|Status|2026-12-15 01:00:00|status ok", "4|Server|2026-12-15 01:00:00|SECOND SERVER",
                                 "5|Log|2026-12-15 01:00:00|log line search-me"}, Lines(RibbonMenu.FormViewLog))
                   ' The window title takes the name of the opened file.
                   Assert.Equal("vo-CE Tools - sample.log", menu.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub GoToLineAndSearchFindTheLineOrReportAMiss()
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, SampleLog())
                   Dim view As ViewLog = RibbonMenu.FormViewLog
                   ' Dropping a log file brings the Log tab forward.
                   Assert.True(menu.LogTab.Active)
                   ' The typed line counts once the user ends typing: Enter, or leaving the box.
                   Dim box As TextBox = menu.ribbon.Controls.OfType(Of TextBox).First(Function(b) b.Text = "[Go to Line]")
                   box.Text = "4"
                   ' Setting the text alone selects nothing.
                   Assert.Equal(0, view.lstViewLog.SelectedIndices.Count)
                   Ui.TypeAndPress(box, "4")
                   Assert.Equal(3, view.lstViewLog.SelectedIndices(0))
                   box.Text = "9"
                   Ui.Raise(box, "OnLeave", EventArgs.Empty)
                   menu.SearchTxt.TextBoxText = "search-me"
                   menu.SearchBut.PerformClick()
                   ' "search-me" is only in the last record, at index 4.
                   Assert.Equal(4, view.lstViewLog.SelectedIndices(0))
                   ' Searching again from the last match reaches the end and reports it.
                   menu.SearchBut.PerformClick()
                   ' After UpDownBut, the search for WELCOME, started from index 4, lands on index
                   ' 0 above it.
                   menu.UpDownBut.PerformClick()
                   menu.SearchTxt.TextBoxText = "WELCOME"
                   menu.SearchBut.PerformClick()
                   Assert.Equal(0, view.lstViewLog.SelectedIndices(0))
                   Assert.Equal({"Out of range!", "Reached the end of the document."}, Ui.Messages.ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub ARecordStreamedOnLineIsListedAndSaved()
        Dim device As New TcpListener(IPAddress.Loopback, 0)
        device.Start()
        ' The saved file is deleted first so that the final compare reads this run's save.
        Dim saved As String = Path.Combine(Ui.Documents, "online.log")
        If File.Exists(saved) Then File.Delete(saved)
        ' The first record comes in two reads, the second after it.
        Dim streamed As Byte() = Record("2"c, "scan 12345").Concat(Record("1"c, "NEXT")).ToArray()
        Try
            Ui.Run(Sub(menu)
                       ' Two tab steps from the first tab bring up the tab that holds On line.
                       menu.ribbon.ActivateNextTab()
                       menu.ribbon.ActivateNextTab()
                       ' The local port is any free one, and the remote port is the listener's, so
                       ' On line connects to this test.
                       Settings(menu, Ui.FreePort(), CType(device.LocalEndpoint, IPEndPoint).Port)
                       menu.OnLineBut.PerformClick()
                       Dim peer As TcpClient = Nothing
                       Ui.WaitFor(Function() device.Pending(), "the connection to the device")
                       peer = device.AcceptTcpClient()
                       Dim view As ViewLog = RibbonMenu.FormViewLog
                       ' The 33 bytes are the 28-byte header plus "scan ", so the record must be
                       ' held until its last 5 body bytes arrive.
                       peer.GetStream().Write(streamed, 0, 33)
                       ' The pause lets the partial record be read on its own before the rest is
                       ' written.
                       Ui.Pump(500)
                       peer.GetStream().Write(streamed, 33, streamed.Length - 33)
                       Ui.WaitFor(Function() view.lstViewLog.Items.Count = 2, "the records to be listed")
                       ' The view lists the newest record first, so Reverse gives arrival order.
                       Assert.Equal({"scan 12345", "NEXT"}, Lines(view).Select(Function(l) l.Split("|"c)(3)).Reverse().ToArray())
                       ' 5250 while On line, with no file open, only changes how lines are shown.
                       menu.EBCDICBut.PerformClick()
                       ' The view still holds two rows after the 5250 click.
                       Assert.Equal(2, view.lstViewLog.Items.Count)
                       Ui.OnDialog(Of SaveProject)(Sub(f)
                                                       f.ExpTree.ExpandANode(Ui.Documents)
                                                       f.PrjNameTxt.Text = "online"
                                                       Ui.Click(f.SaveBut)
                                                   End Sub)
                       ' Save writes the records as they were received, which the final byte
                       ' compare checks.
                       menu.SaveBut.PerformClick()
                       peer.Close()
                       ' "Connected to vo-CE" must be the only message.
                       Assert.Equal({"Connected to vo-CE"}, Ui.Messages.ToArray())
                   End Sub)
        Finally
            device.Stop()
        End Try
        ' The file must hold all 70 streamed bytes unchanged, headers included.
        Assert.Equal(streamed, File.ReadAllBytes(saved))
    End Sub

    <Fact>
    Public Sub PlaySendsTheSelectedServerLineAndReplyPlaysTheNextOnEachMessage()
        Dim port As Integer = Ui.FreePort()
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, SampleLog())
                   ' Saved settings start the simulation server on the local port; Simulation stops it
                   ' and starts it again.
                   Settings(menu, port, 1236)
                   menu.SimulationBut.PerformClick()
                   menu.SimulationBut.PerformClick()
                   Using device As New TcpClient("127.0.0.1", port)
                       Dim view As ViewLog = RibbonMenu.FormViewLog
                       ' A 5-second receive timeout makes Read fail instead of hanging if nothing
                       ' is sent.
                       device.ReceiveTimeout = 5000
                       ' This gives the simulation server time to take the connection before Play
                       ' is pressed.
                       Ui.Pump(500)
                       ' Row 0 is the first Server record.
                       view.lstViewLog.Items(0).Selected = True
                       menu.PlayBut.PerformClick()
                       Dim buffer(99) As Byte
                       ' Only the record's text is sent, without its type, time or length.
                       Dim n As Integer = device.GetStream().Read(buffer, 0, buffer.Length)
                       Assert.Equal("WELCOME SERVER LINE", System.Text.Encoding.ASCII.GetString(buffer, 0, n))
                       ' After sending, the selection moves to the next Server record at index 3,
                       ' passing over the Client and Status rows.
                       Assert.Equal(3, view.lstViewLog.SelectedIndices(0))
                       menu.ReplyBut.PerformClick()
                       ' With Reply on, any byte from the device, here 65, makes the server send
                       ' the next Server line.
                       device.GetStream().Write(New Byte() {65}, 0, 1)
                       Ui.WaitFor(Function() device.Available > 0, "the next Server line")
                       n = device.GetStream().Read(buffer, 0, buffer.Length)
                       Assert.Equal("SECOND SERVER", System.Text.Encoding.ASCII.GetString(buffer, 0, n))
                   End Using
                   Assert.Empty(Ui.Messages)
                   ' AutoLog is shared, so it is turned off to keep it from reaching later tests.
                   ViewLog.AutoLog = False
               End Sub)
    End Sub

    <Fact>
    Public Sub SettingsThatCannotBeStoredAreReportedAndNotTaken()
        Ui.Run(Sub(menu)
                   ' Settings that lack the remote address have nowhere to store it.
                   RibbonMenu.dscobj.recent.Items.RemoveAll(Function(r) r.name = "IPRemoto")
                   Ui.OnDialog(Of LogSettings)(Sub(f)
                                                   f.TxtLocPort.Text = "2500"
                                                   f.TxtRemIp.Text = "127.0.0.1"
                                                   Ui.Click(f.SaveBut)
                                                   ' Cancel closes the dialog after the save has
                                                   ' failed.
                                                   Ui.Click(f.CancelBut)
                                               End Sub)
                   menu.LSettingsBut.PerformClick()
                   ' There must be exactly one message, the save error, whose detail follows the
                   ' fixed start.
                   Assert.Single(Ui.Messages)
                   Assert.StartsWith("Error saving the settings. ", Ui.Messages(0))
                   ' Saved stays False, so the settings were not taken.
                   Assert.False(LogSettings.Saved)
               End Sub)
    End Sub
End Class
