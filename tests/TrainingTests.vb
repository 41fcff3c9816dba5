Imports System.Net
Imports System.Net.Sockets

''' <summary>The Training tab: the group made in Manage, the training listener and the training files.</summary>
Public Class TrainingTests

    ''' <summary>Makes the project's group in Manage: two words of the grammar, three iterations, one user.</summary>
    Private Shared Function MakeGroup(ByVal menu As RibbonMenu) As Manage
        ' ProManaBut opens Manage. The words are checked by their position in WordsList, so if a
        ' word is missing IndexOf gives -1 and SetItemChecked throws.
        menu.ProManaBut.PerformClick()
        Dim manage As Manage = Ui.FormOf(Of Manage)()
        For Each word As String In {"enter", "tab"}
            manage.WordsList.SetItemChecked(manage.WordsList.Items.IndexOf(word), True)
        Next
        manage.IterationsTxt.Text = "3"
        ' The group is saved before the user is added, and saving gives the message "Group
        ' <project> saved".
        Ui.Click(manage.SaveGroupBut)
        manage.UserTxt.Text = "mario"
        manage.ProfileTxt.Text = "mario.spa"
        Ui.Click(manage.AddUserBut)
        Return manage
    End Function

    ''' <summary>What the training server answers next, waiting by pumping the UI thread it runs on.</summary>
    Private Shared Function Answer(ByVal device As TcpClient) As String
        ' Waits until the first bytes arrive, then pumps 200 ms more so the rest of the answer
        ' lands. Everything buffered at that point is read as one ASCII string.
        Ui.WaitFor(Function() device.Available > 0, "the listener's answer")
        Ui.Pump(200)
        Dim buffer(device.Available - 1) As Byte
        device.GetStream().Read(buffer, 0, buffer.Length)
        Return System.Text.Encoding.ASCII.GetString(buffer)
    End Function

    <Fact>
    Public Sub AGroupMadeInManageIsWhatTheListenerReads()
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, Ui.CopyOfDefaults("TrainPlant"))
                   MakeGroup(menu)
                   ' The group takes the project's name.
                   Assert.Equal({"Group TrainPlant saved."}, Ui.Messages.ToArray())
                   Dim manage As Manage = Ui.FormOf(Of Manage)()
                   Assert.Equal({"mario - mario.spa"}, manage.UsersList.Items.Cast(Of String).ToArray())
                   menu.TServerBut.PerformClick()
                   Dim listener As Listener = Ui.FormOf(Of Listener)()
                   ' The listener shows the group name, its grammar file and the iteration count,
                   ' and lists the two checked words.
                   Assert.Equal({"TrainPlant", "default_eng.bnf", "3"}, {listener.GRPLabel1.Text, listener.GRPLabel2.Text, listener.GRPLabel3.Text})
                   Assert.Equal({"enter", "tab"}, listener.ListSelectableWordsResume.Items.Cast(Of String).ToArray())
                   Assert.False(listener.Label7.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheListenerAsksForTheLogonSendsTheTrainingDataAndRecordsTheHistory()
        Dim port As Integer = Ui.FreePort()
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, Ui.CopyOfDefaults("ListenPlant"))
                   Dim manage As Manage = MakeGroup(menu)
                   menu.TServerBut.PerformClick()
                   ' The training port is set in TrainSettings before the server starts.
                   Ui.OnDialog(Of TrainSettings)(Sub(f)
                                                     f.TxtLocPort.Text = port.ToString()
                                                     Ui.Click(f.SaveBut)
                                                 End Sub)
                   menu.TSettingsBut.PerformClick()
                   ' Each line of the log is listed in a new panel, and the old one is released.
                   Dim log As Panel = Ui.FormOf(Of Listener)().Controls.OfType(Of Panel).Last()
                   menu.TStartBut.PerformClick()
                   Assert.True(log.IsDisposed)
                   Using device As New TcpClient("127.0.0.1", port)
                       Assert.Equal("<<Please say your user name>>", Answer(device))
                       ' Each write is the name followed by CR LF, and the byte count is given by
                       ' hand: nobody 6+2=8, mario 5+2=7, END 3+2=5.
                       device.GetStream().Write(System.Text.Encoding.ASCII.GetBytes("nobody" & vbCrLf), 0, 8)
                       Assert.Equal("<<User unknown, please say your user name>>", Answer(device))
                       device.GetStream().Write(System.Text.Encoding.ASCII.GetBytes("mario" & vbCrLf), 0, 7)
                       ' For a known user the training data starts with $TRAIB and carries mario,
                       ' the count 3 and the two words. In a VB literal the backslash is an
                       ' ordinary character, so enter and tab are joined by a backslash, not a
                       ' tab.
                       Assert.Equal("<<$TRAIBmario|mario||3|enter\tab$>>", Answer(device))
                       device.GetStream().Write(System.Text.Encoding.ASCII.GetBytes("END" & vbCrLf), 0, 5)
                       Assert.Equal("<<Training completed>>", Answer(device))
                   End Using
                   menu.TStopBut.PerformClick()
                   ' init reloads Manage so the history written during training shows up. Each
                   ' entry begins with the word, which comes before " - ".
                   manage.init()
                   manage.UsersList.SelectedIndex = 0
                   Assert.Equal({"enter", "tab"}, manage.HistoryList.Items.Cast(Of String).Select(Function(h) h.Substring(0, h.IndexOf(" - "))).ToArray())
                   ' While it runs, the settings show its port and refuse another; closing the project stops it.
                   menu.TStartBut.PerformClick()
                   Dim shown As String = Nothing
                   Ui.OnDialog(Of TrainSettings)(Sub(f)
                                                     shown = f.TxtLocPort.Text
                                                     f.TxtLocPort.Text = Ui.FreePort().ToString()
                                                     Ui.Click(f.SaveBut)
                                                 End Sub)
                   menu.TSettingsBut.PerformClick()
                   ' Both the port shown and TrainSettings.LocPort stay at the first port, because
                   ' a new one is refused while the server runs.
                   Assert.Equal({port.ToString(), port.ToString()}, {shown, TrainSettings.LocPort.ToString()})
                   ' Closing the project through item 4 must also stop the server.
                   menu.ribbon.OrbDropDown.MenuItems(4).PerformClick()
                   Assert.False(Link.Started)
                   Assert.Equal({"Group ListenPlant saved.", "Before changing the port you must stop the server."}, Ui.Messages.ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub TheTrainingFilesAreWrittenCompiledAndRecorded()
        Ui.StartLcfService()
        Dim ini As String = Ui.CopyOfDefaults("FilesPlant")
        Dim folder As String = Path.GetDirectoryName(ini)
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, ini)
                   MakeGroup(menu)
                   menu.TServerBut.PerformClick()
                   Ui.Click(Ui.FormOf(Of Listener)().VistaButton6)
                   ' The group message comes first, then one success message for each training
                   ' file, with its full path.
                   Assert.Equal({"Group FilesPlant saved.", Path.Combine(folder, "Training.bnf") & " successfully created.",
                                 Path.Combine(folder, "Training.lcf") & " successfully created."}, Ui.Messages.ToArray())
               End Sub)
        ' The words enter and tab come from MakeGroup.
        Assert.Contains("<enter>: enter;", File.ReadAllLines(Path.Combine(folder, "Training.bnf")))
        Assert.Contains("rule 0 enter: enter", File.ReadAllText(Path.Combine(folder, "Training.lcf")))
        ' The GROUP row in vo-CEdb.mdb, opened as SQLite, must record both training file names,
        ' joined here by |.
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Path.Combine(Ui.Documents, "vo-CE Tools", "database", "vo-CEdb.mdb"))
            cn.Open()
            Using cmd As New Mono.Data.Sqlite.SqliteCommand("SELECT BNFtrain || '|' || LCFtrain FROM [GROUP] WHERE GROUPID = 'FilesPlant'", cn)
                Assert.Equal("Training.bnf|Training.lcf", cmd.ExecuteScalar())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub CompilingStopsOnCancelOrAMissingGrammarAndStartReportsAMissingDatabase()
        Dim ini As String = Ui.CopyOfDefaults("StopPlant")
        Dim folder As String = Path.GetDirectoryName(ini)
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, ini)
                   MakeGroup(menu)
                   menu.TServerBut.PerformClick()
                   Dim listener As Listener = Ui.FormOf(Of Listener)()
                   ' The base grammar is deleted so the first compile fails with "Error loading".
                   ' An empty Training.bnf then makes the second compile ask before overwriting,
                   ' and Cancel stops it, leaving Training.bnf empty and no Training.lcf.
                   File.Delete(Path.Combine(folder, "default_eng.bnf"))
                   Ui.Click(listener.VistaButton6)
                   File.WriteAllText(Path.Combine(folder, "Training.bnf"), "")
                   Ui.Answers.Enqueue("Cancel")
                   Ui.Click(listener.VistaButton6)
                   ' With vo-CEdb.mdb gone, Start reports the missing database and the server
                   ' stays stopped.
                   File.Delete(RibbonMenu.PathVoCEdb)
                   menu.TStartBut.PerformClick()
                   Assert.Equal({"Group StopPlant saved.", "Error loading " & Path.Combine(folder, "default_eng.bnf"),
                                 Path.Combine(folder, "Training.bnf") & " already exist. Do you want overwrite it?", "Error loading vo-CEdb.mdb"}, Ui.Messages.ToArray())
                   Assert.False(Link.Started)
               End Sub)
        Assert.False(File.Exists(Path.Combine(folder, "Training.lcf")))
        Assert.Equal("", File.ReadAllText(Path.Combine(folder, "Training.bnf")))
    End Sub
End Class
