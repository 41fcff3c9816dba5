Imports Winsock_Orcas
Imports System.IO
''' <summary>
''' Form that opens one socket per ticked device and appends whatever each device streams to a
''' per-device, per-day log file. Devices are matched to table rows by comparing the row's Name text
''' with the socket's RemoteHost.
''' </summary>
Public Class LogAcquire
    Inherits FormBase
    Private IP As String = ""
    Private PORT As Integer
    Private nomefile As String = ""
    Dim IPDevList As ReportDatasLog
    Dim _processClientConnesso As SocketConnessa
    Dim _processClientDisconnesso As SocketDisconnessa
    Dim _processClientErroreRicezione As SocketErroreRicezione
    Dim _processClientDatiRicevuti As SocketDatiRicevuti
    ' **********************************************
    ' *              Form Load                     *
    ' **********************************************
    Private Sub LogAcquire_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'inizializzo classe per aggiornamento status
        IPDevList = New ReportDatasLog

        ' These delegates must exist before any socket is created, because the Process* handlers
        ' pass them to Invoke. Download_Click creates sockets only after Load has run.
        _processClientConnesso = New SocketConnessa(AddressOf TcpLogCliFile_Connected)
        _processClientDisconnesso = New SocketDisconnessa(AddressOf TcpLogCliFile_Disconnected)
        _processClientErroreRicezione = New SocketErroreRicezione(AddressOf TcpLogCliFile_ErrorReceived)
        _processClientDatiRicevuti = New SocketDatiRicevuti(AddressOf TcpLogCliFile_DataArrival)

    End Sub

    ' **********************************************
    ' *              Processa gli eventi            *
    ' **********************************************

    Private Sub ProcessClientConnected(ByVal sender As Object, ByVal e As WinsockConnectedEventArgs)
        Dim params() As Object

        ReDim params(1)
        params(0) = sender
        params(1) = e
        ' Socket events are raised off the UI thread, so Invoke moves the handler onto it. Invoke
        ' also blocks the socket thread until the handler returns. The params order (sender, e)
        ' must match the delegate's signature.
        Me.Invoke(_processClientConnesso, params)
    End Sub

    Private Sub ProcessClientDisconnected(ByVal sender As Object, ByVal e As EventArgs)
        Dim params() As Object

        ReDim params(1)
        params(0) = sender
        params(1) = e
        Me.Invoke(_processClientDisconnesso, params)
    End Sub

    Private Sub ProcessClientErrorReceived(ByVal sender As Object, ByVal e As WinsockErrorReceivedEventArgs)
        Dim params() As Object

        ReDim params(1)
        params(0) = sender
        params(1) = e
        Me.Invoke(_processClientErroreRicezione, params)
    End Sub

    Private Sub ProcessClientDataArrival(ByVal sender As Object, ByVal e As WinsockDataArrivalEventArgs)
        Dim params() As Object

        ReDim params(1)
        params(0) = sender
        params(1) = e
        Me.Invoke(_processClientDatiRicevuti, params)
    End Sub

    Private Sub TcpLogCliFile_Connected(ByVal sender As Object, ByVal e As EventArgs)

        Try
            'scrive log nello status box
            StatusBox1.Items.Insert(0, "Remote IP " & sender.RemoteHost & " connected")

            'set variabile in download
            Dim mv As Mesvalues
            ' Enumera le caratteristiche della tabella.

            For i As Integer = 0 To (RibbonMenu.FormIPDevLogAcq.Table.Count - 1)

                mv = CType(RibbonMenu.FormIPDevLogAcq.Table.Item(i), Mesvalues)
                ' The match works because Download_Click connects using the same Name text as the
                ' host.
                If mv.Name.Text = DirectCast(sender, Winsock_Orcas.Winsock).RemoteHost Then
                    ' Marking the row InDownload makes later disconnects and errors trigger an
                    ' automatic reconnect.
                    mv.Stato = Mesvalues.StatoTerminale.InDownload
                End If
            Next i

        Catch

        End Try
    End Sub

    Private Sub TcpLogCliFile_Disconnected(ByVal sender As Object, ByVal e As EventArgs)

        Try
            'scrive log nello status box
            StatusBox1.Items.Insert(0, "Remote IP " & sender.RemoteHost & " disconnected")
            TcpLogCliFile_Reconnection(sender, e)
        Catch

        End Try
    End Sub

    Private Sub TcpLogCliFile_ErrorReceived(ByVal sender As Object, ByVal e As WinsockErrorReceivedEventArgs)

        Try
            'scrive log nello status box
            StatusBox1.Items.Insert(0, "Error connecting to the device " & sender.RemoteHost)
            TcpLogCliFile_Reconnection(sender, e)
        Catch

        End Try
    End Sub

    Private Sub TcpLogCliFile_Reconnection(ByVal sender As Object, ByVal e As EventArgs)

        Try
            Dim mv As Mesvalues
            ' Enumera le caratteristiche della tabella.

            For i As Integer = 0 To (RibbonMenu.FormIPDevLogAcq.Table.Count - 1)

                mv = CType(RibbonMenu.FormIPDevLogAcq.Table.Item(i), Mesvalues)
                If mv.Name.Text = DirectCast(sender, Winsock_Orcas.Winsock).RemoteHost Then
                    If mv.Stato = Mesvalues.StatoTerminale.InDownload Then
                        ' Any state but Connected, the one Download_Click checks, together with
                        ' InDownload triggers a new Connect, so a device that keeps failing is
                        ' retried on every error.
                        If DirectCast(sender, Winsock_Orcas.Winsock).State <> WinsockStates.Connected Then
                            ' Riconnessione con la causa disconnessione
                            DirectCast(sender, Winsock_Orcas.Winsock).Connect()
                            ' The status list is cleared only when it holds exactly 200 lines at
                            ' the moment of a reconnect.
                            If StatusBox1.Items.Count = 200 Then
                                StatusBox1.Items.Clear()
                            End If
                        End If
                    ElseIf mv.Stato = Mesvalues.StatoTerminale.InDisconnect Then
                        ' A socket closed by Disconnect_Click is not reconnected. Its row just
                        ' returns to InAttesa.
                        mv.Stato = Mesvalues.StatoTerminale.InAttesa
                    End If
                End If
            Next i
        Catch ex As Exception
            StatusBox1.Items.Insert(0, "Error connecting to the device " & DirectCast(sender, Winsock_Orcas.Winsock).RemoteHost & ". " & ex.Message)
        End Try

    End Sub

    Private Sub TcpLogCliFile_DataArrival(ByVal sender As Object, ByVal e As WinsockDataArrivalEventArgs)
        'variabili
        Dim StrInfo As String = ""
        Dim nomepath As String
        Dim myFile As StreamWriter = Nothing
        Dim SaveData As Object
        'leggo data una volta per volta
        Try
            ' Get is late bound and its result is cast to Byte(). ASCII decoding turns every byte
            ' above 127 into "?".
            SaveData = sender.Get()
            StrInfo = System.Text.Encoding.ASCII.GetString(CType(SaveData, Byte()))
        Catch
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error analysis of the stream.")
            Exit Sub
        End Try

        'insrimento nel file 
        Try
            'imposto la cartella in cui salvare il file di log
            nomepath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            nomepath = System.IO.Path.Combine(nomepath, "vo-CE Tools")

            'creazione cartella scelta per il download dei log
            IO.Directory.CreateDirectory(Path.Combine(nomepath, "Log", sender.RemoteHost, Now.Day.ToString("00") & "-" & Now.Month.ToString("00") & "-" & Now.Year.ToString("00")))
            ' The folder is Documents\vo-CE Tools\Log\<ip>\dd-MM-yyyy. The "00" format only pads,
            ' so the year keeps all four digits.
            nomepath = Path.Combine(nomepath, "Log", sender.RemoteHost, Now.Day.ToString("00") & "-" & Now.Month.ToString("00") & "-" & Now.Year.ToString("00"))
        Catch
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error creating the log file folder.")
            Exit Sub
        End Try


        Try

            'creo un arraylist con i file che rispettano la nomenclatura corretta del file (senza contare l'ora che potrei aver fatto)
            Dim filelog As ArrayList
            Dim listFiles() As String
            filelog = New ArrayList
            listFiles = System.IO.Directory.GetFiles(nomepath)
            ' Expected name prefix is "<ip>-dd.MM.yyyy". A log file adds "-HH.mm.log", exactly 10
            ' more characters.
            Dim patern As String = sender.RemoteHost & "-" & Now.Day.ToString("00") & "." & Now.Month.ToString("00") & "." & Now.Year.ToString("00")
            Dim indice As Integer
            Dim filename As String
            Dim pat1 As Boolean
            Dim pat2 As Boolean

            'metto in filelog tutti i file che appartengono alla stessa data
            For indice = 0 To (listFiles.Length - 1)

                ' A file is kept only if its length is prefix + 10, it ends in "-HH.mm.log" with
                ' numeric hours and minutes, and its full path contains the prefix.
                filename = Path.GetFileName(listFiles(indice))
                'controllo che nella nomenclatura del file ci sia l'indirizzo ip del device da cui provengono e la data di oggi. Inoltre il
                'file termina con Ore Minuti .log
                If (patern.Length + 10) = filename.Length Then
                    pat1 = True
                Else
                    pat1 = False
                End If

                If (IsNumeric(filename.Substring(filename.Length - 9, 2)) And IsNumeric(filename.Substring(filename.Length - 6, 2)) And filename.Chars(filename.Length - 7) = "." And filename.Chars(filename.Length - 10) = "-" And filename.Substring(filename.Length - 4, 4) = ".log") Then
                    pat2 = True
                Else
                    pat2 = False
                End If

                If listFiles(indice).Contains(patern) And pat1 And pat2 Then
                    filelog.Add(listFiles(indice))
                End If

            Next indice

            'creo l'array dei minuti e delle ore
            Dim oreArray((filelog.Count - 1)) As Integer
            Dim minutiArray((filelog.Count - 1)) As Integer
            Dim appd As String
            Dim appe As Integer

            'prendo tutti i minuti degli eventuali file contenuti in filelog
            For var = 0 To (filelog.Count - 1)

                ' Example: "...-14.37.log" has ".log" cut off, then the last "." splits it. The
                ' two characters before that dot give hour 14, and everything after gives minute
                ' 37.
                appe = filelog.Item(var).LastIndexOf(".")
                appd = filelog.Item(var).Substring(0, appe)
                appe = appd.LastIndexOf(".")
                oreArray(var) = Integer.Parse(appd.Substring(appe - 2, 2))
                minutiArray(var) = Integer.Parse(appd.Substring(appe + 1, appd.Length - appe - 1))
            Next var

            'cerco tutti i file con lo stesso numero di ore e tra questi prendo quello con piu minuti

            Dim oremaggiori As Integer = 0

            ' With no matching files the arrays are empty, every loop is skipped, and
            ' indicemaggiore stays 0 without being used.
            For Each ora As Integer In oreArray
                If ora > oremaggiori Then
                    oremaggiori = ora
                End If
            Next ora


            Dim minutimaggiori As Integer = 0

            For var = 0 To (oreArray.Length - 1)
                If oreArray(var) = oremaggiori Then
                    If minutiArray(var) > minutimaggiori Then
                        minutimaggiori = minutiArray(var)
                    End If
                End If
            Next var

            Dim indicemaggiore As Integer = 0

            For var = 0 To (oreArray.Length - 1)
                ' Picks the newest HH.mm of the day. On equal times the first file found wins.
                If oreArray(var) = oremaggiori And minutiArray(var) = minutimaggiori Then
                    indicemaggiore = var
                    Exit For
                End If
            Next var

            ' nomefile is a form field shared by all devices, but it is reassigned on every
            ' arrival before use.
            If filelog.Count <> 0 Then
                'prendo il file con le ore e i minuti maggiori e carico la variabile NomeFile
                nomefile = filelog.Item(indicemaggiore)
            Else
                'creo il nome del file
                Dim appomefile As String = Now.Day.ToString("00") & "." & Now.Month.ToString("00") & "." & Now.Year.ToString("00") & "-" & Now.Hour.ToString("00") & "." & Now.Minute.ToString("00") & ".log"
                nomefile = Path.Combine(nomepath, sender.RemoteHost & "-" & appomefile)
            End If

            If Not IO.File.Exists(nomefile) Then
                myFile = IO.File.CreateText(nomefile)
            Else
                'controllo grandezza file di log (max 2MB) e se piu grande lo chiudo ne apro un'altro
                If GetFileSize(nomefile) > 2000000 Then
                    Dim appomefile As String = Now.Day.ToString("00") & "." & Now.Month.ToString("00") & "." & Now.Year.ToString("00") & "-" & Now.Hour.ToString("00") & "." & Now.Minute.ToString("00") & ".log"
                    nomefile = Path.Combine(nomepath, sender.RemoteHost & "-" & appomefile)
                    myFile = IO.File.CreateText(nomefile)
                Else
                    myFile = IO.File.AppendText(nomefile)
                End If
            End If

            ' Chunks are written exactly as received, with no separator. The file is reopened and
            ' closed on every arrival, so each chunk reaches disk before the next one comes in.
            myFile.Write(StrInfo)

            'update status
            IPDevList.activeFlash(sender.remotehost)

        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error creating the log file.")
        Finally
            If myFile IsNot Nothing Then
                ' Runs on every path, including when the write or status update throws.
                myFile.Close()
            End If
        End Try
    End Sub

    Private Sub Download_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadBut.Click
        Dim idchek As Boolean = False

        'connessione alle porte stabilite dall'utente
        PORT = CType(LogSettings.RemotePort, Integer)

        Dim mv As Mesvalues
        Dim connection As SocketStd

        ' Enumera le caratteristiche della tabella.

        For i As Integer = 0 To (RibbonMenu.FormIPDevLogAcq.Table.Count - 1)

            mv = CType(RibbonMenu.FormIPDevLogAcq.Table.Item(i), Mesvalues)
            If mv.IsChecked = True Then
                idchek = True
                IP = mv.Name.Text
                'controllo il formato dell'ip
                If Not checkip(IP) Then
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Ip " & IP & " is not in the right format")
                Else

                    Try
                        'SEQUENZA START CONNESSIONE
                        'mando messaggio nello status box
                        StatusBox1.Items.Insert(0, "Waiting to connect with device " & IP & "...")
                        'inserisco la nuova connessione nella lista delle connessioni al TCPLOGCLI e lo connetto
                        'controllo che non ci sia già

                        If Not IPDevList.containItem(IP) Then
                            'creo e aggiungo l'item alla lista
                            connection = New SocketStd(IP, PORT, New SocketConnessa(AddressOf ProcessClientConnected), New SocketDisconnessa(AddressOf ProcessClientDisconnected), New SocketErroreRicezione(AddressOf ProcessClientErrorReceived), New SocketDatiRicevuti(AddressOf ProcessClientDataArrival))
                            ' The socket is registered before Connect, so the Connected and error
                            ' events and Disconnect_Click can find it. Close first resets it
                            ' before the first Connect.
                            IPDevList.aggiungiItem(connection)
                            connection.Close()
                            connection.Connect()
                        Else
                            'se c'è la connessione, controllo se lo stato è connesso ho una connessione in corso e mando un messaggio di connessione già aperta
                            If IPDevList.getItem(IP).State = WinsockStates.Connected Then
                                StatusBox1.Items.Insert(0, "Device " & IP & " is already connected.")
                            Else
                                ' An existing socket that is not connected is reused, not
                                ' replaced. Close then Connect restarts it on the same host and
                                ' port.
                                IPDevList.getItem(IP).Close()
                                IPDevList.getItem(IP).Connect()

                            End If
                        End If
                    Catch ex As Exception
                        NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, ex.Message)
                    End Try

                End If
            End If
        Next i

        If idchek = False Then
            ' Shown once, only when no row at all was ticked.
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "No device selected. Please select an IP Address")
        End If

    End Sub

    Private Sub Disconnect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DisconnectBut.Click
        Dim idchek As Boolean = False

        Try

            Dim mv As Mesvalues

            ' Enumera le caratteristiche della tabella.
            For i As Integer = 0 To (RibbonMenu.FormIPDevLogAcq.Table.Count - 1)

                mv = New Mesvalues
                mv = CType(RibbonMenu.FormIPDevLogAcq.Table.Item(i), Mesvalues)
                If mv.IsChecked = True Then
                    idchek = True

                    'controllo il formato dell'ip
                    If Not checkip(mv.Name.Text) Then
                        NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Ip " & mv.Name.Text & " is not in the right format")
                    Else
                        Dim conn As SocketStd = IPDevList.getItem(mv.Name.Text)

                        'controllo che ci sia la connessione, se non c'è do messaggio di device non connesso
                        If Not conn Is Nothing Then
                            ' Stato must be set before Close, so the Disconnected event sees
                            ' InDisconnect and does not reconnect.
                            mv.Stato = Mesvalues.StatoTerminale.InDisconnect

                            ' A Closed socket gets no Close call. The row
                            ' still stays InDisconnect until the socket's next event.
                            If conn.State <> WinsockStates.Closed Then
                                conn.Close()
                            Else
                                StatusBox1.Items.Insert(0, "Device " & mv.Name.Text & " is already disconnected.")
                            End If
                        Else
                            ' No socket exists for this host until Download_Click has run for it
                            ' at least once.
                            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "The device " & mv.Name.Text & " has never been connected.")
                        End If
                    End If
                End If
            Next i

        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, ex.Message)
        End Try

        If idchek = False Then
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "No device selected. Please select an IP Address")
        End If
    End Sub

    Private Sub Download_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DownloadBut.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on a focused button does the same as clicking it.
            Download_Click(sender, e)
        End If
    End Sub
    Private Sub Disconnect_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DisconnectBut.KeyDown
        If e.KeyCode = Keys.Enter Then
            Disconnect_Click(sender, e)
        End If
    End Sub
    'controllo il formaro dell'ip
    Friend Shared Function checkip(ByVal ip As String) As Boolean

        Try
            Dim elem() As String
            elem = ip.Split(New [Char]() {"."c})

            Dim elemip(3) As Byte
            For i As Integer = 0 To 3
                ' Each of the first four dot-separated parts must parse as a Byte (0-255). Fewer
                ' than four parts makes elem(i) throw, which returns False. Parts after the fourth
                ' are ignored.
                elemip(i) = Byte.Parse(elem(i))
            Next i
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Function GetFileSize(ByVal MyFilePath As String) As Long
        'variabili
        Dim MyFileSize As Long
        ' FileInfo.Length throws if the file is missing. It is called only after File.Exists
        ' returned True.
        Dim MyFileLength As New IO.FileInfo(MyFilePath)

        MyFileSize = MyFileLength.Length


        'ritorno valore
        Return MyFileSize

    End Function

End Class
