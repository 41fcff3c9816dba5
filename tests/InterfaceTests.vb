Imports System.Net
Imports System.Net.Sockets

''' <summary>The Interface tab: the interface server by protocol, its settings, Run Telnet and vo-CE PC.</summary>
Public Class InterfaceTests

    ''' <summary>Chooses a protocol and a port in SerSettings, as the user does; port 0 is refused, then 8090 saved.</summary>
    Private Shared Sub Settings(ByVal menu As RibbonMenu, ByVal protocol As Integer, ByVal port As String)
        ' The handler is set up before the settings button is clicked on the last line, and it
        ' fills in the dialog that this click opens.
        Ui.OnDialog(Of SerSettings)(Sub(f)
                                        ' The protocol argument counts from 1 and the combo counts
                                        ' from 0, so protocol 2 selects index 1, which the first
                                        ' test expects to show ServerHTTP.
                                        f.ProtocolCombo.SelectedIndex = protocol - 1
                                        f.TxtLocPort.Text = port
                                        ' A port of "0" is first saved as typed so that its
                                        ' refusal message is raised; then 8090 is typed and saved,
                                        ' so the dialog still ends with valid settings.
                                        If port = "0" Then
                                            Ui.Click(f.SaveBut)
                                            f.TxtLocPort.Text = "8090"
                                        End If
                                        Ui.Click(f.SaveBut)
                                    End Sub)
        menu.ISettingsBut.PerformClick()
    End Sub

    ''' <summary>
    ''' Tells whether a port can be bound on all local addresses; a SocketException from Start means
    ''' another listener still holds it.
    ''' </summary>
    Private Shared Function PortIsFree(ByVal port As Integer) As Boolean
        Try
            Dim l As New TcpListener(IPAddress.Any, port)
            ' Start binds the port and Stop releases it at once, so the probe itself leaves the
            ' port free.
            l.Start()
            l.Stop()
            Return True
        Catch ex As SocketException
            Return False
        End Try
    End Function

    <Fact>
    Public Sub TheProtocolOfTheSettingsPicksTheFormShownAndABadPortIsRefused()
        Ui.Run(Sub(menu)
                   menu.ribbon.ActivateNextTab()
                   ' OfType also yields types derived from Server, so the exact-type test keeps
                   ' only the plain Server form, the one shown for protocol 1.
                   Assert.True(RibbonMenu.Forms.OfType(Of Server).First(Function(s) s.GetType() Is GetType(Server)).Visible)
                   Try
                       Settings(menu, 2, "0")
                       Assert.True(Ui.FormOf(Of ServerHTTP)().Visible)
                       ' The first visible control in Panel1 is the form for the chosen protocol,
                       ' which shows that the panel swaps forms when the protocol changes.
                       Assert.Equal(menu.Panel1.Controls.Cast(Of Control).First(Function(c) c.Visible), Ui.FormOf(Of ServerHTTP)())
                       Settings(menu, 3, "8091")
                       Assert.Equal(menu.Panel1.Controls.Cast(Of Control).First(Function(c) c.Visible), Ui.FormOf(Of ServerRDP)())
                       ' LocPort is shared, so the saved port can be read from the type after the
                       ' dialog has closed.
                       Assert.Equal(8091, SerSettings.LocPort)
                       ' Only the "0" port raised a message; saving 8091 raised none.
                       Assert.Equal({"Local Port: the format is incorrect."}, Ui.Messages.ToArray())
                   Finally
                       ' Protocollo is shared and outlives this test, so it is set back to 1, the
                       ' plain server that the other tests expect.
                       SerSettings.Protocollo = 1
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub TheServerListsTheDevicesLinesSendsTheTextInTheTagsAndStopFreesThePort()
        Dim port As Integer = Ui.FreePort()
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, Ui.CopyOfDefaults("ServerPlant"))
                   ' Protocol 1 gives the plain Server form, which the test then looks up by its
                   ' exact type.
                   Settings(menu, 1, port.ToString())
                   menu.IStartBut.PerformClick()
                   Dim server As Server = RibbonMenu.Forms.OfType(Of Server).First(Function(s) s.GetType() Is GetType(Server))
                   ' A device and a telnet client: the server keeps both, lists the lines of each and sends to both.
                   Using device As New TcpClient("127.0.0.1", port), telnet As New TcpClient("127.0.0.1", port)
                       ' Data is written only after both connections are counted, so each listed
                       ' line can be tied to a known client.
                       Ui.WaitFor(Function() server.Clienti.Count = 2 AndAlso server.StatusLbl.Text.EndsWith("connected"), "both clients to be shown")
                       ' "SCAN 42" plus CR LF is 9 bytes, the count written here; the CR LF ends
                       ' the line that the server lists.
                       device.GetStream().Write(System.Text.Encoding.ASCII.GetBytes("SCAN 42" & vbCrLf), 0, 9)
                       Ui.WaitFor(Function() server.Righe.Count = 1, "the line to be listed")
                       ' "QTY 5 & 6" plus CR LF is 11 bytes; the ampersand checks that the text is
                       ' listed exactly as sent.
                       telnet.GetStream().Write(System.Text.Encoding.ASCII.GetBytes("QTY 5 & 6" & vbCrLf), 0, 11)
                       Ui.WaitFor(Function() server.Righe.Count = 2, "the telnet line to be listed")
                       ' Righe keeps the lines in arrival order and holds only the command text,
                       ' without the line end.
                       Assert.Equal({"SCAN 42", "QTY 5 & 6"}, server.Righe.Select(Function(r) r.Command.Text).ToArray())
                       server.SendTxt.Text = "Go ahead"
                       ' The server wraps the text in the project's tags "<<" and ">>", adds CR LF
                       ' and sends it to every connected client.
                       Ui.Click(server.SendBut)
                       For Each client As TcpClient In {device, telnet}
                           Ui.WaitFor(Function() client.Available > 0, "the text")
                           ' An array declared with upper bound Available - 1 holds exactly
                           ' Available bytes, so one Read takes everything that has arrived.
                           Dim buffer(client.Available - 1) As Byte
                           client.GetStream().Read(buffer, 0, buffer.Length)
                           Assert.Equal("<<Go ahead>>" & vbCrLf, System.Text.Encoding.ASCII.GetString(buffer))
                       Next
                   End Using
                   ' Leaving the Using block closes both clients, and the server must drop them
                   ' before Stop is pressed.
                   Ui.WaitFor(Function() server.Clienti.Count = 0, "the clients that left to be dropped")
                   menu.IStopBut.PerformClick()
                   Assert.Equal("Stopped", server.StatusLbl.Text)
                   ' Stop must release the listening socket, not just change the label.
                   Assert.True(PortIsFree(port))
               End Sub)
    End Sub

    <Fact>
    Public Sub TheHttpServerListsAndAnswersAGetAndAPost()
        Dim port As Integer = Ui.FreePort()
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, Ui.CopyOfDefaults("HttpPlant"))
                   Try
                       Settings(menu, 2, port.ToString())
                       Dim server As ServerHTTP = Ui.FormOf(Of ServerHTTP)()
                       ' The answer text is set before Start, and every request gets it back
                       ' wrapped in the tags.
                       server.SendTxt.Text = "Pick 3"
                       Ui.Click(server.SendBut)
                       menu.IStartBut.PerformClick()
                       Dim answers As New List(Of String)
                       ' WebClient calls block until the server answers, so they run on a separate
                       ' thread while this one keeps waiting on the form.
                       Dim ask As New Threading.Thread(Sub()
                                                           Using web As New WebClient()
                                                               answers.Add(web.DownloadString("http://127.0.0.1:" & port & "/status"))
                                                               answers.Add(web.UploadString("http://127.0.0.1:" & port & "/scan", "code=42"))
                                                           End Using
                                                       End Sub)
                       ask.Start()
                       ' The answers list is read only after the thread has ended, so both answers
                       ' are in it by then.
                       Ui.WaitFor(Function() Not ask.IsAlive AndAlso server.Righe.Count = 2, "the two requests")
                       Assert.Equal({"<<Pick 3>>", "<<Pick 3>>"}, answers.ToArray())
                       ' A GET is listed as method and path, and a POST as method and body.
                       Assert.Equal({"GET /status", "POST code=42"}, server.Righe.Select(Function(r) r.Command.Text).ToArray())
                       menu.IStopBut.PerformClick()
                       Assert.True(PortIsFree(port))
                   Finally
                       SerSettings.Protocollo = 1
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub RunVoCEPcStartsItWithTheProjectIniAndItTalksToTheServer()
        Dim ini As String = Ui.CopyOfDefaults("PcPlant")
        Dim port As Integer = Ui.FreePort()
        ' The project's PORT entry is rewritten so that the program started from it connects to
        ' this test's free port instead of 2323.
        File.WriteAllText(ini, File.ReadAllText(ini).Replace("PORT=2323", "PORT=" & port))
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, ini)
                   Settings(menu, 1, port.ToString())
                   menu.IStartBut.PerformClick()
                   ' The picker that the Masks click is expected to open chooses Vo-CE.exe from
                   ' the test's startup folder.
                   Ui.OnDialog(Of OpenProject)(Sub(f)
                                                   f.ExpTree.ExpandANode(Application.StartupPath)
                                                   f.lv1.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Vo-CE.exe").Selected = True
                                                   Ui.Raise(f.lv1, "OnDoubleClick", EventArgs.Empty)
                                               End Sub)
                   menu.MasksBut.PerformClick()
                   Dim server As Server = RibbonMenu.Forms.OfType(Of Server).First(Function(s) s.GetType() Is GetType(Server))
                   ' Up to 30 is allowed for the program to start and send its ready line, which
                   ' is longer than the other waits.
                   Ui.WaitFor(Function() server.Righe.Any(Function(r) r.Command.Text = "vo-CE ENG ready"), "vo-CE PC to connect", 30)
                   menu.IStopBut.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub RunTelnetConnectsTheSystemsTelnetToTheRunningServer()
        Dim port As Integer = Ui.FreePort()
        Ui.Run(Sub(menu)
                   Settings(menu, 1, port.ToString())
                   menu.IStartBut.PerformClick()
                   ' Run Telnet needs the server started first, since the telnet client connects
                   ' to its port.
                   menu.RunTelBut.PerformClick()
                   Dim server As Server = RibbonMenu.Forms.OfType(Of Server).First(Function(s) s.GetType() Is GetType(Server))
                   ' The status names the peer address, so its ending shows the loopback
                   ' connection.
                   Ui.WaitFor(Function() server.StatusLbl.Text.EndsWith("device 127.0.0.1 connected"), "telnet to connect", 30)
                   menu.IStopBut.PerformClick()
                   ' No message may be raised along the way.
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub
End Class
