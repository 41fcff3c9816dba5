Imports System.Windows.Forms
Imports System.IO
Imports Winsock_Orcas
Imports ADODB

''' <summary>
''' Runs a training screen: it shows the words of the selected group, builds and compiles a training
''' grammar for them, and serves a socket client that logs users on and receives the words they
''' still have to train. On load, LoadSummary fills the summary controls from the database.
''' SSListenerServer toggles the server and fills the protocol strings that the socket handlers
''' later send. A connection triggers a logon prompt, and each incoming message is then either a
''' user id, which is answered with training data, or the end word, which records the session in the
''' database. Every database step gets a fresh connection from setAndOpenCN and closes it
''' afterwards, and socket callbacks are marshalled to the UI thread with Invoke before they touch
''' controls.
''' </summary>
Public Class Listener

#Region "Variables"

    ''' <summary>
    ''' Shared by every query in the class; setAndOpenCN replaces it, together with CN and cmd, on
    ''' each call, so none of them outlives one database step.
    ''' </summary>
    Dim rs As New ADODB.Recordset
    Dim cmd As ADODB.Command
    Dim CN As ADODB.Connection
    ''' <summary>
    ''' The four protocol replies are loaded from the Settings row by SSListenerServer and wrapped
    ''' there in the start/stop markers; they stay empty until the server has been started once.
    ''' </summary>
    Dim trainLogon As String
    Dim noTrain As String
    Dim endTrain As String
    Dim NoUserTraining As String
    Dim okTrain As String

#End Region

#Region "Socket Variables"
    Public WithEvents TnLink As New Link
    Dim connect As Boolean
    ''' <summary>
    ''' Per-session slots, indexed by the index field: the logon step fills the user, group and
    ''' profile slots, and the end-word step reads them back.
    ''' </summary>
    Dim datoInProgress(1000) As String
    Dim UsersOnTrain(1000) As String
    Dim GroupOnTrain(1000) As String
    Dim ProfileOnTrain(1000) As String
    ''' <summary>
    ''' Read by the socket handlers but never reassigned in this class, so every session uses slot
    ''' 1. The index in SSListenerServer is a separate local variable.
    ''' </summary>
    Dim index As Integer = 1
    ''' <summary>
    ''' Shared, so every Listener instance sees the same selected group.
    ''' </summary>
    Private Shared mgruppoScelto As String
    Dim directory As String
#End Region

    ''' <summary>
    ''' The log is drawn as a panel of text boxes that addlog rebuilds on each call; SocketList
    ''' holds the text and indexlog counts entries since the last wrap.
    ''' </summary>
    Private pannelloLog As Panel
    Dim indexlog As Integer

    Public Property gruppoScelto() As String
        Get
            Return mgruppoScelto
        End Get
        Set(ByVal value As String)
            mgruppoScelto = value
        End Set
    End Property

#Region "Load And Initialize Method"

    Private Sub Listener_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        init()

    End Sub
    ''' <summary>
    ''' Port comes from TrainSettings and is set on the Link class itself, not on the TnLink
    ''' instance.
    ''' </summary>
    Public Overrides Sub init()
        LoadSummary()
        Link.Port = TrainSettings.LocPort
        SocketList.Items.Clear()

        addlog("Training ready")

    End Sub

#End Region

#Region "Set Training Settings"

    ''' <summary>
    ''' The group id is the last path segment of the ribbon directory, e.g. "C:\data\grp1" gives
    ''' "grp1". With no separator, LastIndexOf returns -1 and the whole string is used. A missing
    ''' GROUP row shows the warning label and disables the compile button.
    ''' </summary>
    Public Sub LoadSummary()
        Try
            Label7.Visible = False
            VistaButton6.Enabled = True
            Dim lunghezzaDirectory As Integer

            directory = UtilityRibbonMenu.Directory

            lunghezzaDirectory = directory.LastIndexOf(IO.Path.DirectorySeparatorChar)
            gruppoScelto = directory.Substring(lunghezzaDirectory + 1, directory.Length - lunghezzaDirectory - 1)

            If Not setAndOpenCN() Then Exit Sub
            rs.Open("SELECT * FROM [GROUP] WHERE GROUPID = '" & SqlText(gruppoScelto) & "'", CN, CursorTypeEnum.adOpenKeyset)
            If rs.EOF Then
                Label7.Visible = True
                VistaButton6.Enabled = False
            End If

            rs.Close()
            ListSelectableWordsResume.Items.Clear()
            rs.Open("SELECT * FROM GROUPWORD WHERE GROUPID = '" & SqlText(gruppoScelto) & "'", CN, CursorTypeEnum.adOpenKeyset)
            GRPLabel1.Text = gruppoScelto

            Dim tmp As String
            While Not rs.EOF
                tmp = rs.Fields("WORD").Value
                ListSelectableWordsResume.Items.Add(tmp)
                rs.MoveNext()
            End While
            rs.Close()

            ' The GROUP row is read again for the iteration count and grammar name; if it is
            ' absent, those labels keep their previous text.
            rs.Open("SELECT * FROM [GROUP] WHERE GROUPID = '" & SqlText(gruppoScelto) & "'", CN, CursorTypeEnum.adOpenKeyset)

            If Not rs.EOF Then
                GRPLabel3.Text = Int(rs.Fields("Iterations").Value)
                GRPLabel2.Text = rs.Fields("BNFname").Value
            End If
            rs.Close()
            CN.Close()
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error loading data from the training database.")
        End Try
    End Sub
    ''' <summary>
    ''' Toggles the server: if it is listening, it is stopped; otherwise the Settings row for the
    ''' configured language supplies the port and the four replies. The markers are stored as
    ''' three-digit decimal character codes, so "072073" decodes to "HI".
    ''' </summary>
    Public Sub SSListenerServer(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim triggerTLW As String = Configurazione.Instance.GetItem("TLW").Valore
        Dim startSpeak As String = Configurazione.Instance.GetItem("STARTSPEAK").Valore
        Dim stopSpeak As String = Configurazione.Instance.GetItem("STOPSPEAK").Valore
        Dim beginString As String = ""
        Dim endString As String = ""

        Dim index As Integer

        For index = 1 To Len(startSpeak) Step 3
            beginString = beginString & Chr(Int(Mid$(startSpeak, index, 3)))
        Next
        For index = 1 To Len(stopSpeak) Step 3
            endString = endString & Chr(Int(Mid$(stopSpeak, index, 3)))
        Next

        ' Cleared before the branch, so stopping the server also leaves trainLogon empty.
        trainLogon = ""

        If TnLink.sockSrv.State = WinsockStates.Listening Then

            TnLink.StopServer()
            addlog("Training stopped")
        Else

            If Not setAndOpenCN() Then Exit Sub
            index = 0
            TrainedWordList.Items.Clear()
            trainLogon = ""
            noTrain = ""
            okTrain = ""
            NoUserTraining = ""
            ' Zero means no matching Settings row was found; the check below relies on that.
            TnLink.sockSrv.LocalPort = 0

            Dim query As String = "SELECT * FROM Settings WHERE [Language] = '" & SqlText(triggerTLW) & "'"
            rs.Open(query, CN, CursorTypeEnum.adOpenKeyset)

            ' Each matching row restarts the server with its port, so when several rows match, the
            ' last one wins.
            While Not rs.EOF
                TnLink.sockSrv.LocalPort = rs.Fields("TrainingPort").Value
                TnLink.StartServer()
                addlog("Training started")
                trainLogon = rs.Fields("TrainingLogon").Value
                noTrain = rs.Fields("NoTraining").Value
                okTrain = rs.Fields("OkTraining").Value
                NoUserTraining = rs.Fields("NoUserTraining").Value
                rs.MoveNext()
            End While

            rs.Close()
            CN.Close()

            ' Only warns: execution continues, and empty replies are still wrapped in the markers.
            If trainLogon = "" Or noTrain = "" Or okTrain = "" Or NoUserTraining = "" Or TnLink.sockSrv.LocalPort = 0 Then
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Set the Starting Port, the No Training string and the Logon string on the vo-CEdb")
            End If

            trainLogon = beginString & trainLogon & endString
            noTrain = beginString & noTrain & endString
            okTrain = beginString & okTrain & endString
            NoUserTraining = beginString & NoUserTraining & endString

        End If

    End Sub
    ''' <summary>Opens the training database; False, once reported, when its file is missing.</summary>
    Private Function setAndOpenCN() As Boolean

        rs = New ADODB.Recordset()
        CN = New Connection()

        If Not IO.File.Exists(RibbonMenu.PathVoCEdb) Then
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error loading vo-CEdb.mdb")
            Return False
        Else
            CN.ConnectionString = RibbonMenu.ConnVoCEdb
            CN.Open()
            rs.ActiveConnection = CN
            cmd = New ADODB.Command
            cmd.ActiveConnection = CN
        End If
        Return True

    End Function

    ''' <summary>
    ''' Doubles single quotes for inclusion in a quoted SQL literal, e.g. O'Brien becomes O''Brien.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As Object) As String
        Return Replace(CStr(value), "'", "''")
    End Function

#End Region

#Region "Render Value From Training Socket"

    ''' <summary>
    ''' Returns an empty string for a count of zero or less, instead of throwing as Substring would.
    ''' </summary>
    Function Left(ByVal str As String, ByVal index As Integer) As String
        If index > 0 Then
            Left = str.Substring(0, index)
        Else : Left = ""
        End If
    End Function
    ''' <summary>
    ''' Returns an empty string unless the count is smaller than the length, e.g. Right("abc.spa",
    ''' 4) gives ".spa".
    ''' </summary>
    Function Right(ByVal str As String, ByVal index As Integer) As String
        If str.Length - index > 0 Then
            Right = str.Substring(str.Length - index)
        Else : Right = ""
        End If
    End Function
    ''' <summary>
    ''' Re-enters itself on the UI thread when called from a socket thread, then adds a timestamped
    ''' entry and rebuilds the log panel.
    ''' </summary>
    Public Sub addlog(ByVal str As String)

        If Me.InvokeRequired Then
            Dim args As Object() = {str}
            Me.Invoke(New DelegatAddLog(AddressOf addlog), args)
            Exit Sub
        End If


        ' Since indexlog clears the list every 100 entries, this 200-item clear only applies to
        ' items added by other means.
        If SocketList.Items.Count = 200 Then SocketList.Items.Clear()

        str = Hour(Now) & ":" & Minute(Now) & ":" & Second(Now) & " - " & str
        indexlog = indexlog + 1

        ' The 101st entry clears the list and becomes entry 1 again, so the list holds at most 100
        ' entries.
        If indexlog > 100 Then
            indexlog = 1
            SocketList.Items.Clear()
        End If

        SocketList.Items.Add(str)
        ' The old panel is removed and disposed before its replacement is built, so only one log
        ' panel is ever on the form.
        Me.Controls.Remove(pannelloLog)
        If pannelloLog IsNot Nothing Then pannelloLog.Dispose()
        Dim testo(SocketList.Items.Count) As TextBox
        pannelloLog = New Panel

        Dim gap As Integer = 15
        Dim top As Integer = 240
        Dim y As Integer = 5

        For i As Integer = 0 To SocketList.Items.Count - 1

            testo(i) = New TextBox()
            testo(i).Font = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Regular)
            testo(i).BackColor = System.Drawing.Color.SlateGray
            testo(i).Left = 20
            testo(i).Top = y + gap * i
            ' Items are shown newest first: with entries A, B, C, row 0 shows C.
            testo(i).Text = SocketList.Items.Item(SocketList.Items.Count - 1 - i)
            testo(i).BorderStyle = BorderStyle.None

            testo(i).Tag = i.ToString
            testo(i).ReadOnly = True
            testo(i).TabStop = False
            testo(i).Height = 14
            testo(i).Width = 650
            testo(i).ForeColor = System.Drawing.Color.WhiteSmoke
            pannelloLog.Controls.Add(testo(i))
        Next

        pannelloLog.Left = 20
        pannelloLog.Top = top
        pannelloLog.Height = 173
        pannelloLog.Width = 753
        pannelloLog.BackColor = System.Drawing.Color.SlateGray
        pannelloLog.BorderStyle = BorderStyle.FixedSingle
        pannelloLog.AutoScroll = True

        Me.Controls.Add(pannelloLog)

        ' The newest entry is at the top, so the scroll is reset to the minimum.
        If 1 = 1 Then
            pannelloLog.VerticalScroll.Value = pannelloLog.VerticalScroll.Minimum
        End If

    End Sub

#Region "Compile Bnf"

    ''' <summary>
    ''' Writes Training.bnf next to the configured grammar, sends it to the web service to obtain
    ''' compiled LCF bytes, saves those bytes beside it, and records both file names on the GROUP
    ''' row. For either file, Yes overwrites, No asks for another path through SaveProject, and
    ''' Cancel aborts.
    ''' </summary>
    Private Sub CompileBNF_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles VistaButton6.Click
        If ListSelectableWordsResume.Items.Count = 0 Then
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "There are no words to train")
        Else
            Dim strBnfPath As String = Manage.BNFNamePath
            Dim lunghezzaPath As Integer = strBnfPath.LastIndexOf(IO.Path.DirectorySeparatorChar)
            strBnfPath = strBnfPath.Substring(0, lunghezzaPath)
            strBnfPath = IO.Path.Combine(strBnfPath, "Training.bnf")

            If Not IO.File.Exists(strBnfPath) Then
                If Write(strBnfPath) Then
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Information, NorderenMsgBox.Stile.OnlyOk, strBnfPath & " successfully created.")
                Else : Exit Sub
                End If
            Else
                Dim risposta As NorderenMsgBox.Risultato = NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Question, NorderenMsgBox.Stile.YesNoCancel, strBnfPath & " already exist. Do you want overwrite it?")
                If risposta = NorderenMsgBox.Risultato.Yes Then
                    If Write(strBnfPath) Then
                        NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Information, NorderenMsgBox.Stile.OnlyOk, strBnfPath & " successfully created.")
                    End If
                ElseIf risposta = NorderenMsgBox.Risultato.No Then
                    SaveProject.SaveType = SaveProject.TipoSalvataggio.BnfFile
                    SaveProject.ShowDialog()
                    If SaveProject.OutDir = "" Then Exit Sub
                    strBnfPath = SaveProject.OutDir
                    If Write(strBnfPath) Then
                        NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Information, NorderenMsgBox.Stile.OnlyOk, strBnfPath & " successfully created.")
                    End If
                ElseIf risposta = NorderenMsgBox.Risultato.Cancel Then
                    Exit Sub
                End If
            End If

            Dim BnfNamePath As String

            BnfNamePath = strBnfPath

            ' Reads whichever path was chosen above; Read returns Nothing only after it has
            ' already reported the error.
            Dim filedata As String = Read(BnfNamePath)
            If filedata Is Nothing Then Exit Sub
            Dim buffer() As Byte = System.Text.Encoding.UTF8.GetBytes(filedata)

            Try

                Dim oService As New ServiceNordeRen.Service()

                Dim ris As Byte() = Nothing
                Dim Language As String = Configurazione.Instance.GetItem("TLW").Valore
                Me.Cursor = Cursors.WaitCursor
                ' The cursor stays as a wait cursor only for the duration of this call; the Catch
                ' restores it if the call throws.
                ris = oService.GetLCF(Language, Path.GetFileName(BnfNamePath), buffer)
                Me.Cursor = Cursors.Default


                If ris Is Nothing Then
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error creating file lcf.")
                    Exit Sub
                Else
                    ' scrittura file .Lcf
                    Dim strLcfPath As String = Path.ChangeExtension(BnfNamePath, ".lcf")
                    If Not IO.File.Exists(strLcfPath) Then
                        If Write(strLcfPath, ris) Then
                            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Information, NorderenMsgBox.Stile.OnlyOk, strLcfPath & " successfully created.")
                        End If
                    Else
                        Dim risposta As NorderenMsgBox.Risultato = NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Question, NorderenMsgBox.Stile.YesNoCancel, strLcfPath & " already exist. Do you want overwrite it?")

                        If risposta = NorderenMsgBox.Risultato.Yes Then
                            If Write(strLcfPath, ris) Then
                                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Information, NorderenMsgBox.Stile.OnlyOk, strLcfPath & " successfully created.")
                            End If
                        ElseIf risposta = NorderenMsgBox.Risultato.No Then
                            SaveProject.SaveType = SaveProject.TipoSalvataggio.LcfFile
                            SaveProject.ShowDialog()
                            If SaveProject.OutDir = "" Then Exit Sub
                            strLcfPath = SaveProject.OutDir
                            If Write(strLcfPath, ris) Then
                                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Information, NorderenMsgBox.Stile.OnlyOk, strLcfPath & " successfully created.")
                            End If
                        ElseIf risposta = NorderenMsgBox.Risultato.Cancel Then
                            Exit Sub
                        End If
                    End If

                    If Not setAndOpenCN() Then Exit Sub

                    ' Stores only the file names, not the folders, of the grammar and LCF paths
                    ' finally used.
                    cmd.CommandText = "UPDATE [GROUP] SET BNFtrain = '" & SqlText(Path.GetFileName(strBnfPath)) & "', LCFtrain = '" & SqlText(Path.GetFileName(strLcfPath)) & "' WHERE GROUPID = '" & SqlText(gruppoScelto) & "'"
                    cmd.Execute()

                    CN.Close()

                End If
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error creating file lcf. " & ex.Message)
                Exit Sub
            End Try

        End If
    End Sub
    Private Shared Function Read(ByVal fileName As String) As String

        Dim sr As System.IO.StreamReader
        Dim sData As String = ""

        Try
            sr = System.IO.File.OpenText(fileName)
            sData = sr.ReadToEnd()
            sr.Close()
        Catch ex As Exception
            ' An unreadable file is reported and gives Nothing, so no empty grammar is compiled.
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error loading " & fileName & ". " & ex.Message)
            Read = Nothing
            Exit Function
        End Try

        Read = sData
    End Function
    ''' <summary>
    ''' Overload for binary content; the other Write overload builds a grammar text file from the
    ''' list of words.
    ''' </summary>
    Private Shared Function Write(ByVal fileName As String, ByVal buffer As Byte()) As Boolean
        Try
            System.IO.File.WriteAllBytes(fileName, buffer)
            Write = True
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error writing file. " & ex.Message)
            Write = False
        End Try

    End Function
    ''' <summary>
    ''' Copies three header lines from the configured grammar, then writes start and activatable
    ''' rules listing every word, plus one rule per word. Words "yes" and "no" give "!start
    ''' &lt;yes&gt; &lt;no&gt;;", "!activatable &lt;yes&gt; &lt;no&gt;;", "&lt;yes&gt;: yes;" and
    ''' "&lt;no&gt;: no;".
    ''' </summary>
    Private Function Write(ByVal file As String) As Boolean
        Dim triggerword As String = ""
        Dim language As String = ""
        Dim appoString As String = ""
        Dim tw As String
        Dim startgram As String
        Dim toAppend As String
        Dim sr As StreamReader = Nothing

        Try
            sr = New StreamReader(Manage.BNFNamePath)
            Dim temp As String
            Dim fl As Boolean

            While sr.Peek() <> -1
                temp = sr.ReadLine()

                If temp.Length <> 0 Then
                    ' The ElseIf order means a line matching more than one marker counts only for
                    ' the first. A later match overwrites an earlier one until all three are set.
                    If temp.Contains("#BNF") Then
                        triggerword = temp
                    ElseIf temp.Contains("!grammar") Then
                        ' Despite the names, language keeps the "!grammar" line and appoString
                        ' keeps the "!language" line; they are written out in that order.
                        language = temp
                    ElseIf temp.Contains("!language") Then
                        appoString = temp
                    End If
                End If

                fl = Not String.IsNullOrEmpty(triggerword) And Not String.IsNullOrEmpty(language) And Not String.IsNullOrEmpty(appoString)
                ' The scan stops once all three lines are found; if any is missing, an empty line
                ' is written in its place.
                If fl Then Exit While


            End While

        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error loading " & Manage.BNFNamePath)
            Return False
        Finally
            If sr IsNot Nothing Then sr.Close()
        End Try
        toAppend = ""
        Dim sw As StreamWriter = Nothing
        Try
            sw = New StreamWriter(file)
            sw.WriteLine(triggerword)
            sw.WriteLine()
            sw.WriteLine(language)
            sw.WriteLine(appoString)
            sw.WriteLine()
            For i As Integer = 0 To ListSelectableWordsResume.Items.Count - 1
                toAppend = toAppend & " <" & ListSelectableWordsResume.Items(i) & ">"
            Next
            toAppend = toAppend & ";"
            startgram = "!start" & toAppend
            tw = "!activatable" & toAppend
            sw.WriteLine(startgram)
            sw.WriteLine()
            sw.WriteLine(tw)
            sw.WriteLine()
            sw.WriteLine()
            For i As Integer = 0 To ListSelectableWordsResume.Items.Count - 1
                sw.WriteLine("<" & ListSelectableWordsResume.Items(i) & ">: " & ListSelectableWordsResume.Items(i) & ";")
            Next
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error saving " & file)
            Return False
        Finally
            If sw IsNot Nothing Then sw.Close()
        End Try

        Return True

    End Function

#End Region

#End Region

#Region "Talking with PDA"

    ''' <summary>
    ''' Only clears the connection flag and logs; the session slots keep their values.
    ''' </summary>
    Private Sub TnLink_Disconnected() Handles TnLink.Disconnected

        connect = False
        addlog("PDA Disconnected!")

    End Sub
    ''' <summary>
    ''' Both this handler and ListenerSock_ConnectionRequest handle Connected, so each connection is
    ''' logged twice. Only the other handler sends the logon prompt.
    ''' </summary>
    Private Sub TnLink_Connected(ByVal sender As Object, ByVal e As ConnectedEventArgs) Handles TnLink.Connected
        On Error GoTo Errore
        connect = True
        addlog("Device " & e.ClientIP & " connected!")
        Exit Sub
Errore:
        addlog(Err.Description)
    End Sub
    Private Sub ListenerSock_ConnectionRequest(ByVal sender As Object, ByVal e As ConnectedEventArgs) Handles TnLink.Connected
        If Me.InvokeRequired Then
            Dim args As Object() = {sender, e}
            Me.Invoke(New ClientConnectedEventHandler(AddressOf ListenerSock_ConnectionRequest), args)
        Else
            Try

                connect = True
                addlog("Device " & e.ClientIP & " connected!")

                addlog("Client connected")
                ' Client 1 is the fixed target of every send in this class.
                TnLink.SendString(1, trainLogon)
                addlog("Asked for logon")
            Catch ex As Exception
                addlog(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' A message equal to the configured end word, compared case-insensitively, closes the session.
    ''' Any other message is taken as a user id, including one that happens to equal the end word.
    ''' </summary>
    Private Sub ClientSock_DataArrival(ByVal answer As String) Handles TnLink.OnProcessAnswer
        If Me.InvokeRequired Then

            Dim args As Object() = {answer}
            Me.Invoke(New DelegatClientSockDataArrival(AddressOf ClientSock_DataArrival), args)

        Else
            Dim value, lcfName, gruppoassociato, current As String
            gruppoassociato = ""
            lcfName = ""

            Dim profile As String = ""
            Dim user As String
            Dim i As Integer

            user = Trim(answer)
            endTrain = Configurazione.Instance.GetItem("TRAININGENDWORD").Valore

            ' Keeps the trimmed message in the session slot.
            datoInProgress(index) = user

            If Not setAndOpenCN() Then Exit Sub
            SocketAppList.Items.Clear()

            If UCase(user) = UCase(endTrain) Then
                addlog("End train")
                Dim user1 As String

                ' Relies on an earlier logon message having filled the user and group slots.
                ' Before one arrives, they hold Nothing.
                user1 = UsersOnTrain(index)
                SocketAppList.Items.Clear()
                rs.Open("SELECT * FROM GROUPWORD WHERE GROUPID = '" & SqlText(GroupOnTrain(index)) & "'", CN, CursorTypeEnum.adOpenKeyset)

                While Not rs.EOF
                    current = rs.Fields("WORD").Value
                    SocketAppList.Items.Add(current)
                    rs.MoveNext()
                End While

                rs.Close()
                rs.Open("SELECT * FROM TrainingHistory WHERE USERID = '" & SqlText(user1) & "'", CN, CursorTypeEnum.adOpenKeyset)

                While Not rs.EOF
                    current = rs.Fields("WORD").Value

                    ' Runs backwards so that RemoveAt does not shift items that are still to be
                    ' checked; every copy of a trained word is removed.
                    For i = SocketAppList.Items.Count - 1 To 0 Step -1
                        If SocketAppList.Items.Item(i) = current Then

                            SocketAppList.Items.RemoveAt(i)

                        End If
                    Next
                    rs.MoveNext()
                End While
                rs.Close()

                ' Each group word not yet in the history is recorded with the current time, so the
                ' next logon no longer sends it.
                For i = 0 To SocketAppList.Items.Count - 1
                    cmd.CommandText = "INSERT INTO TrainingHistory (USERID, WORD, DATA) " & _
                                             "VALUES ('" & SqlText(user1) & "','" & SqlText(SocketAppList.Items.Item(i)) & "','" & Now & "')"

                    cmd.Execute()
                Next
                ' ProfileOnTrain was set to the user id at logon, so PROFILE is set to that id
                ' here.
                cmd.CommandText = "UPDATE [USER] SET PROFILE = '" & SqlText(ProfileOnTrain(index)) & "' WHERE USERID = '" & SqlText(UsersOnTrain(index)) & "'"
                cmd.Execute()
                CN.Close()
                TnLink.SendString(1, okTrain)

            Else

                UsersOnTrain(index) = user
                rs.Open("SELECT * FROM [USER] WHERE USERID = '" & SqlText(user) & "'", CN, CursorTypeEnum.adOpenKeyset)

                ' An unknown user receives the retry reply, and CN is closed here because the rest
                ' of the method is skipped.
                If rs.EOF Then

                    rs.Close()
                    TnLink.SendString(1, NoUserTraining)
                    addlog("Logon failed, asked for logon")
                    CN.Close()

                    Exit Sub

                Else

                    ' When several USER rows match, the last row's group and profile win.
                    While Not rs.EOF

                        gruppoassociato = rs.Fields("GROUPID").Value
                        GroupOnTrain(index) = gruppoassociato

                        profile = rs.Fields("PROFILE").Value

                        ' Strips a trailing .spa from the profile in any letter case, e.g.
                        ' "abc.SPA" becomes "abc". A profile of exactly four characters is left as
                        ' is.
                        If Len(profile) > 4 Then

                            If LCase(Right(profile, 4)) = ".spa" Then profile = Left(profile, Len(profile) - 4)

                        End If

                        rs.MoveNext()
                    End While

                End If
                rs.Close()
                SocketAppList.Items.Clear()
                rs.Open("SELECT * FROM GROUPWORD WHERE GROUPID = '" & SqlText(gruppoassociato) & "'", CN, CursorTypeEnum.adOpenKeyset)
                Dim tmp As String
                While Not rs.EOF
                    tmp = rs.Fields("WORD").Value
                    SocketAppList.Items.Add(tmp)
                    rs.MoveNext()
                End While
                rs.Close()

                rs.Open("SELECT * FROM [GROUP] WHERE GROUPID = '" & SqlText(gruppoassociato) & "'", CN, CursorTypeEnum.adOpenKeyset)
                Dim iterations As Integer
                While Not rs.EOF
                    iterations = rs.Fields("ITERATIONS").Value
                    lcfName = rs.Fields("LCFtrain").Value
                    rs.MoveNext()
                End While

                rs.Close()

                ' Words already in this user's history are removed, so only untrained words are
                ' sent.
                rs.Open("SELECT * FROM TrainingHistory WHERE USERID = '" & SqlText(user) & "'", CN, CursorTypeEnum.adOpenKeyset)

                While Not rs.EOF
                    current = rs.Fields("WORD").Value
                    For i = SocketAppList.Items.Count - 1 To 0 Step -1
                        If SocketAppList.Items.Item(i) = current Then

                            SocketAppList.Items.RemoveAt(i)

                        End If
                    Next
                    rs.MoveNext()
                End While
                rs.Close()
                CN.Close()
                Dim startSpeak As String = Configurazione.Instance.GetItem("STARTSPEAK").Valore
                Dim stopSpeak As String = Configurazione.Instance.GetItem("STOPSPEAK").Valore

                Dim beginString As String = ""
                Dim endString As String = ""
                For i = 1 To Len(startSpeak) Step 3
                    beginString = beginString & Chr(Int(Mid$(startSpeak, i, 3)))
                Next
                For i = 1 To Len(stopSpeak) Step 3
                    endString = endString & Chr(Int(Mid$(stopSpeak, i, 3)))
                Next

                Dim temp As String

                temp = user
                ProfileOnTrain(index) = temp
                ' The message has the form begin $TRAIB profile|user|lcf|iterations| and then the
                ' words separated by backslashes. Profile p1, user u1, lcf g.lcf, 3 iterations and
                ' words a, b give begin$TRAIBp1|u1|g.lcf|3|a\b$ end.
                value = (beginString & "$TRAIB" & profile & "|" & temp & "|" & lcfName & "|" & iterations & "|")


                For i = 0 To SocketAppList.Items.Count - 1
                    value = value & SocketAppList.Items.Item(i) & "\"
                Next


                If SocketAppList.Items.Count = 0 Then
                    TnLink.SendString(1, noTrain)
                    addlog("No data to send")
                Else
                    ' Drops the final backslash before closing the message with "$" and the end
                    ' marker.
                    value = Left(value, Len(value) - 1) & "$" & endString
                    TnLink.SendString(1, value)
                    addlog("Training data sent")
                End If
            End If
        End If
    End Sub
#End Region

#Region "Stop and start the training listener on the Selected port"

    ''' <summary>
    ''' Applies the saved port only while the server is stopped; unsaved settings are ignored
    ''' without a message.
    ''' </summary>
    Public Sub SetTnLinkPort()
        If TrainSettings.Saved Then
            If Not Link.Started Then
                Link.Port = TrainSettings.LocPort
                addlog("Local Port: " & Link.Port)
            Else
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Before changing the port you must stop the server.")
            End If
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Enter on the compile button runs the same compile as a click.
    ''' </summary>
    Private Sub Compile_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles VistaButton6.KeyDown
        If e.KeyCode = Keys.Enter Then
            CompileBNF_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Delegate signatures that let addlog and ClientSock_DataArrival re-invoke themselves on the
    ''' UI thread.
    ''' </summary>
    Private Delegate Sub DelegatAddLog(ByVal str As String)

    Private Delegate Sub DelegatClientSockDataArrival(ByVal str As String)


End Class
