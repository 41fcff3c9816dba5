Imports System.IO
Imports System.IO.File
Imports System.Text
Imports System.Runtime
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports System.Threading.Thread
Imports System.Net.Sockets
Imports System.Xml.Serialization
Imports System.Math
Imports System.Reflection

Public Class ViewLog

    ''' <summary>
    ''' Signature used to run sockClient_DataArrival again on the form's thread when the event is
    ''' raised on another thread.
    ''' </summary>
    Private Delegate Sub delegatSockClient_DataArrival(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Same marshalling for TcplogCli_DataArrival: the handler passes its own arguments through
    ''' Invoke.
    ''' </summary>
    Private Delegate Sub DelegatTcplogCli_DataArrival(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' When True, live rows go straight to the top of lstViewLog. When False they are held in
    ''' lstShadow until chkScroll_Click moves them over.
    ''' </summary>
    Public ScrollList As Boolean = True
    ''' <summary>
    ''' When True, Client and Server payloads are shown through visualizza5250, and codes can be
    ''' mapped with getStringFromEBCDIC instead of plain Chr.
    ''' </summary>
    Public Check5250 As Boolean = False
    ''' <summary>
    ''' Direction for txtSearch: True scans from the selected row towards row 0, False towards the
    ''' last row.
    ''' </summary>
    Public SearchUp As Boolean = False
    Shared mFileName As String
    Shared mNomeLogFile As String
    ''' <summary>
    ''' True makes OpenLogFilePress ask for a file; False reopens whatever FileName already holds.
    ''' </summary>
    Shared mFilePressed As Boolean = True
    ''' <summary>
    ''' Raw bytes received on TcplogCli, appended chunk after chunk in arrival order. WriteLog saves
    ''' them as a file in the layout OpenLogfile reads, and OpenLogfile clears them.
    ''' </summary>
    Shared mTotalBytes As Byte() = Nothing
    ''' <summary>
    ''' When True, each message from the replay client makes cmdPlayItem send the next Server line,
    ''' and non-Server rows are skipped rather than rejected.
    ''' </summary>
    Shared mAutoLog As Boolean = False
    Private loport As Integer
    ''' <summary>
    ''' Set True when a replay client is accepted or TcplogCli connects, and False on either
    ''' disconnect. cmdPlayItem refuses to send while it is False.
    ''' </summary>
    Private connect As Boolean
    ''' <summary>
    ''' Timestamp text of the record being read, filled one character at a time up to 19 by both the
    ''' file reader and the stream parser.
    ''' </summary>
    Private dataTime As String
    ''' <summary>
    ''' Type byte of the live record, turned into a type name by insertFrase.
    ''' </summary>
    Private idDispositivo As Integer
    ''' <summary>
    ''' Payload text of the current live record, handed to insertFrase by the stream parser.
    ''' </summary>
    Private frase As String
    ''' <summary>
    ''' Stream parser state: 0 type byte, 1 timestamp, 2 length digits, 3 payload. It is kept
    ''' between DataArrival calls, so a record split across chunks carries on where it stopped.
    ''' </summary>
    Private stato As Integer
    ''' <summary>
    ''' Index of the first Server row, where Play starts over. OpenLogFilePress resets it to 0 and
    ''' FirstServerItem sets it.
    ''' </summary>
    Private itemServer As Integer
    Private mLogFileOpened As Boolean = False
    Private Shared mTxtToSearch As String
    ''' <summary>
    ''' Holds the raw text of each row, in the same order as the rows are added to the view.
    ''' </summary>
    Dim listValue As New ListBox
    Private mLocPort As String
    Private mRemIP As String
    Private mRemPort As String
    ''' <summary>
    ''' Number given to the next live row; TcplogCli_Connected resets it to 1.
    ''' </summary>
    Private countOnLine As Integer = 1
    ''' <summary>
    ''' Counts the length bytes collected in state 2, then is reused to count the payload bytes
    ''' collected in state 3.
    ''' </summary>
    Private carLunghezza As Long
    ''' <summary>
    ''' Timestamp characters collected so far in state 1; the parser moves to state 2 at 19.
    ''' </summary>
    Private carLunData As Long
    ''' <summary>
    ''' Holds the eight length characters at indexes 0 to 7. Index 8 is never written and stays
    ''' zero, so the digit filter drops it.
    ''' </summary>
    Private lunghezza(8) As Byte
    Private lunghezzaInt As Integer
    Private strLunghezza As String
    ''' <summary>
    ''' Chunk currently being parsed; pointer walks it from 0.
    ''' </summary>
    Private bytes As Byte()
    Private pointer As Long
    ''' <summary>
    ''' Payload buffer, sized to the parsed length and filled in state 3.
    ''' </summary>
    Private count As Byte()

    Public Shared Property FileName() As String
        Get
            Return mFileName
        End Get
        Set(ByVal Value As String)
            mFileName = Value
        End Set
    End Property

    Public Shared Property NomeLogFile() As String
        Get
            Return mNomeLogFile
        End Get
        Set(ByVal Value As String)
            mNomeLogFile = Value
        End Set
    End Property
    Public Property LocPort() As String
        Get
            Return mLocPort
        End Get
        Set(ByVal Value As String)
            mLocPort = Value
        End Set
    End Property

    Public Property RemIP() As String
        Get
            Return mRemIP
        End Get
        Set(ByVal Value As String)
            mRemIP = Value
        End Set
    End Property

    Public Property RemPort() As String
        Get
            Return mRemPort
        End Get
        Set(ByVal Value As String)
            mRemPort = Value
        End Set
    End Property

    Public Property LogFileOpened() As Boolean
        Get
            Return mLogFileOpened
        End Get
        Set(ByVal Value As Boolean)
            mLogFileOpened = Value
        End Set
    End Property

    Public Shared Property FilePressed() As Boolean
        Get
            Return mFilePressed
        End Get
        Set(ByVal Value As Boolean)
            mFilePressed = Value
        End Set
    End Property

    Public Shared Property TotalBytes() As Byte()
        Get
            Return mTotalBytes
        End Get
        Set(ByVal Value As Byte())
            mTotalBytes = Value
        End Set
    End Property

    Public Shared Property TxtToSearch() As String
        Get
            Return mTxtToSearch
        End Get
        Set(ByVal Value As String)
            mTxtToSearch = Value
        End Set
    End Property

    Public Shared Property AutoLog() As Boolean
        Get
            Return mAutoLog
        End Get
        Set(ByVal value As Boolean)
            mAutoLog = value
        End Set
    End Property

    ''' <summary>
    ''' Reads both ports from LogSettings and the remote IP from the recent list. Any exception is
    ''' swallowed, so the steps after a failing one are skipped and their fields keep their
    ''' defaults.
    ''' </summary>
    Private Sub ViewLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            lstShadow.Visible = False
            connect = False
            LocPort = LogSettings.LocalPort
            RemIP = RibbonMenu.dscobj.recent.GetItem("IPRemoto").folder.ToString()
            RemPort = LogSettings.RemotePort
            ListExplane.Visible = False
            stato = 0
        Catch

        End Try


    End Sub

    ''' <summary>
    ''' Either asks for a file (when FilePressed is True) or reopens FileName. It loads the file,
    ''' then takes the bare file name for the window title. A cancelled dialog leaves OutDir empty
    ''' and returns before the list is cleared.
    ''' </summary>
    Public Sub OpenLogFilePress()
        If FilePressed = True Then
            OpenProject.ShowDialog()
            If OpenProject.OutDir = "" Then Return
            lstViewLog.Items.Clear()
            FileName = OpenProject.OutDir
            Me.Cursor = Cursors.WaitCursor
            OpenLogfile()
            Me.Cursor = Cursors.Default
            ' The bare name is the text after the last separator. "C:\logs\a.log" gives count 7
            ' and Substring(8, 5) = "a.log". With no separator count is -1, and the whole name is
            ' kept.
            Dim count As Integer = FileName.LastIndexOf(IO.Path.DirectorySeparatorChar)
            NomeLogFile = FileName.Substring(count + 1, FileName.Length - count - 1)
            ' Play restarts from row 0 until FirstServerItem finds a real Server row.
            itemServer = 0
            LogFileOpened = True
            RibbonMenu.Text = "vo-CE Tools - " & NomeLogFile
        Else
            lstViewLog.Items.Clear()
            Me.Cursor = Cursors.WaitCursor
            OpenLogfile()
            Me.Cursor = Cursors.Default
            Dim count As Integer = FileName.LastIndexOf(IO.Path.DirectorySeparatorChar)
            NomeLogFile = FileName.Substring(count + 1, FileName.Length - count - 1)
            itemServer = 0
            LogFileOpened = True
            RibbonMenu.Text = "vo-CE Tools - " & NomeLogFile
        End If
    End Sub

    ''' <summary>
    ''' Reads records of a fixed layout until end of file: one type byte, 19 timestamp characters,
    ''' eight ASCII length digits, then that many UTF-8 payload bytes. This is the layout the stream
    ''' parser reads and WriteLog saves. Each non-blank record becomes a row with the columns
    ''' number, type, time, display text and raw text. A read error shows a message but keeps the
    ''' rows already added.
    ''' </summary>
    Public Sub OpenLogfile()
        Dim i As Integer = 1
        Dim ii As Integer
        Dim tipo As String = ""
        Dim b As Byte
        Dim item As New ListViewItem
        listValue.Items.Clear()
        lstViewLog.Items.Clear()

        ' Opening a file ends any live session, so incoming data does not mix with the file rows.
        If TcplogCli.State = Winsock_Orcas.WinsockStates.Connected Then
            TcplogCli.Close()
        End If

        RibbonMenu.OnLineBut.Image = My.Resources.StartOnLineServer
        RibbonMenu.SimulationBut.Image = My.Resources.StartSimServer
        ' Received bytes belong to the previous live session. After clearing them, WriteLog
        ' reports no data until new data arrives.
        If TotalBytes IsNot Nothing Then TotalBytes = Nothing
        Dim fs As FileStream = New FileStream(FileName, FileMode.OpenOrCreate, FileAccess.Read)
        Dim result As BinaryReader = New BinaryReader(fs, System.Text.Encoding.UTF8)
        Try
            fs.Seek(0, SeekOrigin.Begin)
            While (result.PeekChar() <> -1)
                item = New ListViewItem
                b = result.ReadByte()
                ' Type codes are matched as byte values; any other value keeps the name "Unknown".
                ii = Val(b)
                tipo = "Unknown"
                If ii = 49 Then
                    tipo = "Server"
                ElseIf ii = 50 Then
                    tipo = "Client"
                ElseIf ii = 51 Then
                    tipo = "Status"
                ElseIf ii = 90 Then
                    tipo = "Log"
                ElseIf ii = 91 Then
                    tipo = "Error"
                ElseIf ii = 80 Then
                    tipo = "ASR"
                ElseIf ii = 81 Then
                    tipo = "TTS"
                ElseIf ii = 82 Then
                    tipo = "Regex"
                ElseIf ii = 1 Then
                    tipo = "Performance"
                End If
                frase = ""
                dataTime = ""
                ' The timestamp is read byte by byte, each byte taken as one character.
                Dim k As Integer = 1
                While k <= 19
                    b = result.ReadByte()
                    dataTime = dataTime & Chr(b)
                    k += 1
                End While

                ' lungValue starts at 0, and each byte is appended as text and turned back into an
                ' Integer, so "00000012" yields 12. A non-digit byte makes the conversion fail and
                ' ends the load through the Catch.
                Dim kk As Integer = 1
                Dim lungValue As Integer = 0
                While kk <= 8
                    b = result.ReadByte()
                    lungValue = lungValue & Chr(b)
                    kk += 1
                End While

                ' Array of lungValue bytes, indexes 0 to lungValue - 1. A length of 0 gives an
                ' empty array and an empty text.
                Dim lungValuebytes(lungValue - 1) As Byte
                For j As Integer = 1 To lungValue
                    lungValuebytes(j - 1) = result.ReadByte()
                Next
                Dim fraseString As String = System.Text.Encoding.UTF8.GetString(lungValuebytes)
                frase += fraseString
                ' A blank payload adds no row and takes no number, so the numbers count only the
                ' rows shown.
                If Not Trim(frase) = "" Then
                    item.Text = i.ToString
                    item.SubItems.Add(tipo)
                    item.SubItems.Add(dataTime)
                    i += 1
                    ' Codes 51 and above (Status, ASR, TTS, Regex, Log, Error and unknown codes
                    ' from 51) are cut at the first double null. Server, Client, Performance and
                    ' unknown codes below 51 keep their text.
                    If ii >= 51 Then
                        ' n is the 1-based position of the first pair of nulls. Left is this
                        ' class's own Left, so the kept text runs up to and including the first
                        ' null of the pair; null characters are then dropped.
                        Dim n As Integer = InStr(1, frase, vbNullChar & vbNullChar)
                        If n > 0 Then
                            Dim a As String = Left(frase, n)
                            Dim b2 As String = ""
                            For j As Integer = 1 To Len(a)
                                If Mid(a, j, 1) <> "" And Mid(a, j, 1) <> vbNullChar Then b2 = b2 & Mid(a, j, 1)
                            Next
                            ' Appends four characters taken from the last eight of the full text.
                            ' For a 20-character text, Right gives characters 13 to 20 and Left
                            ' keeps 13 to 16.
                            If b2 <> "" Then b2 = b2 & "   " & Left(Right(frase, 8), 4)
                            frase = b2
                        End If
                    End If
                    ' Column 3 holds the 5250 rendering for Client and Server rows when Check5250
                    ' is on, otherwise the text. Column 4 always holds the text, which Play sends.
                    If (item.SubItems.Item(1).Text = "Client" Or item.SubItems.Item(1).Text = "Server") And Check5250 = True Then
                        Dim frase5250 As String = cambia2(convtohex(frase))
                        item.SubItems.Add(visualizza5250(frase5250, item.SubItems.Item(1).Text))
                    Else
                        item.SubItems.Add(frase)
                    End If
                    item.SubItems.Add(frase)
                    lstViewLog.Items.Add(item)
                    listValue.Items.Add(frase)

                End If

            End While
        Catch ex As Exception

            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Unable to open file. " & FileName & ". " & ex.Message)

        Finally
            result.Close()
            fs.Close()

            ' Restores the full-height list with the detail pane hidden, which is the collapsed
            ' state of lstViewLog_DoubleClick.
            lstViewLog.Height = 392
            ListExplane.Visible = False
        End Try




    End Sub

    ''' <summary>
    ''' Shows the selected row's column 3 as a dump in ListExplane. convtohex followed by cambia2
    ''' turns the text into space-terminated character codes for visualizzaRiga. With nothing
    ''' selected, Item(0) throws and the handler does nothing.
    ''' </summary>
    Private Sub lstViewLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstViewLog.Click, lstViewLog.SelectedIndexChanged
        Try
            Dim stringa As String = ""
            stringa = lstViewLog.SelectedItems.Item(0).SubItems.Item(3).Text
            stringa = cambia2(convtohex(stringa))
            visualizzaRiga(stringa, lstViewLog.SelectedItems.Item(0).SubItems.Item(1).Text)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub lstViewLog_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstViewLog.DoubleClick

        ' Toggle: a tall list shrinks to 271 and shows the dump pane; a short one returns to 392
        ' and hides it.
        If lstViewLog.Height > 300 Then
            lstViewLog.Height = 271
            ListExplane.Visible = True
            Return
        End If
        lstViewLog.Height = 392
        ListExplane.Visible = False


    End Sub

    ''' <summary>
    ''' Applies a change of ScrollList. Turning scrolling off starts an empty shadow buffer; turning
    ''' it on moves the buffered rows into the main list. Rows are copied last to first, each
    ''' inserted at the top, so the shadow order is kept. For a shadow [C, B, A] with C newest, A
    ''' goes in first, then B, then C, which leaves C on top.
    ''' </summary>
    Public Sub chkScroll_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lineItem As New ListViewItem
        Try
            If ScrollList = False Then
                lstShadow.Items.Clear()
            Else
                For t As Integer = 0 To lstShadow.Items.Count - 1
                    lineItem = New ListViewItem
                    lineItem.Text = lstShadow.Items.Item(lstShadow.Items.Count - 1 - t).SubItems(0).Text
                    lineItem.SubItems.Add(lstShadow.Items.Item(lstShadow.Items.Count - 1 - t).SubItems(1).Text)
                    lineItem.SubItems.Add(lstShadow.Items.Item(lstShadow.Items.Count - 1 - t).SubItems(2).Text)
                    lineItem.SubItems.Add(lstShadow.Items.Item(lstShadow.Items.Count - 1 - t).SubItems(3).Text)
                    lineItem.SubItems.Add(lstShadow.Items.Item(lstShadow.Items.Count - 1 - t).SubItems(4).Text)
                    lstViewLog.Items.Insert(0, lineItem)
                Next
                lstShadow.Items.Clear()
            End If
        Catch
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Error loading log file. Not change the scroll mode when loading.")
        End Try
    End Sub

    ''' <summary>
    ''' Jumps to the row whose number column equals the trimmed text. The match is by text, so it
    ''' works both for file rows numbered from the top and for live rows numbered newest first.
    ''' Empty input and input containing the "[Go to Line]" placeholder are ignored.
    ''' </summary>
    Public Sub txtGoToItem_TextChanged(ByVal txtGoToItem As String)
        Try
            Dim stringa As String
            If LogFileOpened = True Then
                If lstViewLog.Items.Count = 0 Then
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "There aren't lines of log on which to search")
                    Return
                End If
                If txtGoToItem.Contains("[Go to Line]") Or String.IsNullOrEmpty(txtGoToItem) = True Then Return
                ' IsNumeric alone decides between "Out of range!" and the invalid-value message.
                ' For example "1.5" is numeric but matches no row.
                If IsNumeric(txtGoToItem) Then
                    stringa = ""
                    For j As Integer = 0 To lstViewLog.Items.Count - 1
                        stringa = lstViewLog.Items(j).SubItems(0).Text
                        If stringa = txtGoToItem.Trim Then
                            lstViewLog.Items(j).Selected = True
                            lstViewLog.Items(j).EnsureVisible()
                            lstViewLog.Focus()
                            Return
                        End If
                    Next
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Out of range!")
                Else
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "The value typed is incorrect!")
                    lstViewLog.Focus()
                End If

            End If

        Catch ex As Exception

            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the next row whose column 3 contains the trimmed text, case-sensitively, starting one
    ''' row past the selection in the chosen direction. The starting row itself is never tested, so
    ''' repeated calls walk through the matches one by one.
    ''' </summary>
    Public Sub txtSearch(ByVal txtFind As String)
        Try
            Dim stringa As String
            If LogFileOpened = True Then
                If lstViewLog.Items.Count = 0 Then
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "There aren't lines of log on which to search")
                    Return
                End If
                If txtFind <> "" And txtFind.Contains("[Search]") = False Then
                    ' With no selection, row 0 is selected first. A forward search then starts at
                    ' row 1, and an upward search has no rows to scan.
                    If lstViewLog.SelectedItems.Count = 0 Then
                        lstViewLog.Items(0).Selected = True
                    End If
                    If SearchUp = True Then
                        ' SelectedIndices(0) is the lowest selected index.
                        For j As Integer = lstViewLog.SelectedIndices(0) - 1 To 0 Step -1
                            stringa = lstViewLog.Items(j).SubItems(3).Text
                            If stringa.Contains(txtFind.Trim) Then
                                lstViewLog.Items(j).Selected = True
                                lstViewLog.Items(j).EnsureVisible()
                                lstViewLog.Focus()
                                Return
                            End If

                        Next
                        NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Reached the beginning of the document.")
                    Else
                        For j As Integer = lstViewLog.SelectedIndices(0) + 1 To lstViewLog.Items.Count - 1
                            stringa = lstViewLog.Items(j).SubItems(3).Text
                            If stringa.Contains(txtFind.Trim) Then
                                lstViewLog.Items(j).Selected = True
                                lstViewLog.Items(j).EnsureVisible()
                                lstViewLog.Focus()
                                Return
                            End If

                        Next
                        NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Reached the end of the document.")
                    End If
                End If
            End If

        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error searching the string.")
        End Try
    End Sub

    ''' <summary>
    ''' Only a saved dialog updates the three connection values and restarts the listener on the new
    ''' local port.
    ''' </summary>
    Public Sub OpenSettings()
        Try
            LogSettings.ShowDialog()
            If LogSettings.Saved = True Then
                LocPort = LogSettings.TxtLocPort.Text
                RemIP = LogSettings.TxtRemIp.Text
                RemPort = LogSettings.TxtRemPort.Text
                Init_LocPort()
            End If

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Toggles the replay listener. If it is listening it is closed; otherwise it starts listening
    ''' on LocPort. Any live TcplogCli session is closed first, so replay and live reception do not
    ''' run together.
    ''' </summary>
    Public Sub StartSimServer()     ' Server

        Try
            If RibbonMenu.SimulationBut.Image Is My.Resources.StartSimServers Then lstViewLog.Items.Clear()
            TcplogCli.Close()
            If sockServer.State = Winsock_Orcas.WinsockStates.Listening Then
                sockServer.Close()
                RibbonMenu.SimulationBut.Image = My.Resources.StartSimServerDisc
                RibbonMenu.OnLineBut.Image = My.Resources.StartOnLineServers
                Return
            End If
            RibbonMenu.SimulationBut.Image = My.Resources.StartSimServer
            RibbonMenu.OnLineBut.Image = My.Resources.StartOnLineServers
            ' LocPort must be numeric text. Int truncates, so "8080.7" listens on 8080.
            If LocPort <> "" And IsNumeric(LocPort) Then
                loport = Int(LocPort)
                ' Closing first lets a new port take effect on a socket that was already in use.
                sockServer.Close()
                sockServer.LocalPort = loport
                sockServer.Listen()
                RibbonMenu.SimulationBut.Image = My.Resources.StartSimServer
                RibbonMenu.OnLineBut.Image = My.Resources.StartOnLineServers
            Else
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "The port value is incorrect!")
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Unable to start server. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the live connection to RemIP:RemPort. The listener is closed first, so only one mode
    ''' is active. Whether the connection succeeded is reported later through TcplogCli_Connected,
    ''' not here.
    ''' </summary>
    Public Sub StartOnLineServer()      ' Client

        Try
            If RibbonMenu.OnLineBut.Image Is My.Resources.StartOnLineServers Then lstViewLog.Items.Clear()
            If sockServer.State = Winsock_Orcas.WinsockStates.Listening Then sockServer.Close()
            If TcplogCli.State = Winsock_Orcas.WinsockStates.Connected Then
                TcplogCli.Close()
                RibbonMenu.SimulationBut.Image = My.Resources.StartSimServers
                RibbonMenu.OnLineBut.Image = My.Resources.StartOnLineServerDisc
                Return
            End If
            RibbonMenu.SimulationBut.Image = My.Resources.StartSimServers
            RibbonMenu.OnLineBut.Image = My.Resources.StartOnLineServer
            If RemPort <> "" And IsNumeric(RemPort) Then
                TcplogCli.Close()
                TcplogCli.Connect(RemIP, Int(RemPort))
                RibbonMenu.SimulationBut.Image = My.Resources.StartSimServers
                RibbonMenu.OnLineBut.Image = My.Resources.StartOnLineServer
            Else
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "The port value is incorrect!")
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Unable to reach the host: " & RemIP & " " & loport)
        End Try
    End Sub

    ''' <summary>
    ''' Replays the selected Server row to the connected client by sending its column 4 text, then
    ''' moves the selection to the next Server row. Requires both connect and LogFileOpened. With
    ''' nothing selected, FirstServerItem picks the first Server row.
    ''' </summary>
    Public Sub cmdPlayItem()

        Try
            If connect = True Then
                If LogFileOpened = True Then
                    If lstViewLog.SelectedItems.Count = 0 Then FirstServerItem()
                Else
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "No opened LOG File, open one and try again")
                    Return
                End If

                Dim item As New ListViewItem
                If lstViewLog.Items.Count > 0 Then
                    ' Fallback for when FirstServerItem found no Server row: itemServer still
                    ' holds its last value.
                    If lstViewLog.SelectedItems.Count = 0 Then lstViewLog.Items.Item(itemServer).Selected = True
                    item = lstViewLog.SelectedItems.Item(0)
                    If item.SubItems.Item(1).Text = "Server" Then
                        Dim str As String = item.SubItems.Item(4).Text
                        sockClient.Send(str)
                        selectNextServerLine()
                    Else
                        ' In AutoLog mode a non-Server selection is skipped rather than reported,
                        ' so automatic replay keeps moving.
                        If mAutoLog = True Then
                            selectNextServerLine()
                        Else
                            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Select a server line")
                        End If
                    End If
                Else
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "No item found...")
                End If
            Else
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "No client connected!")
            End If

        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error sending the message. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' From the last row it wraps to itemServer. Otherwise it selects the next Server row below,
    ''' and if there is none it wraps through FirstServerItem. Needs a selected row, which
    ''' cmdPlayItem has ensured before calling.
    ''' </summary>
    Private Sub selectNextServerLine()

        If lstViewLog.SelectedItems.Item(0).Index = lstViewLog.Items.Count - 1 Then
            lstViewLog.Items.Item(itemServer).Selected = True
            lstViewLog.Items.Item(itemServer).EnsureVisible()
            Return
        End If
        For j As Integer = lstViewLog.SelectedItems.Item(0).Index + 1 To lstViewLog.Items.Count - 1
            If lstViewLog.Items.Item(j).SubItems.Item(1).Text = "Server" Then
                lstViewLog.Items.Item(j).Selected = True
                lstViewLog.Items.Item(j).EnsureVisible()
                Return
            End If
            ' Reached only when the last row is not a Server row, since a Server row returns
            ' above.
            If lstViewLog.Items.Item(j).SubItems.Item(1).Text <> "Server" And j = lstViewLog.Items.Count - 1 Then
                FirstServerItem()
            End If
        Next

    End Sub

    ''' <summary>
    ''' Gives the decimal code of each character, each preceded by a space: "AB" gives " 65 66". Asc
    ''' uses the ANSI code page.
    ''' </summary>
    Public Function convtohex(ByVal str As String) As String
        Dim strout As String = ""
        For i As Integer = 1 To Len(str)
            strout &= " " & Asc(Mid(str, i, 1))
        Next
        Return strout
    End Function

    ''' <summary>
    ''' Shadows the VB Left inside this class. An index of 0 or less returns "", and an index longer
    ''' than the text throws from Substring.
    ''' </summary>
    Public Function Left(ByVal str As String, ByVal index As Integer) As String
        If index > 0 Then
            Return str.Substring(0, index)
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Returns the last index characters only when the text is strictly longer than index. For
    ''' example "abcdefgh" with 8 returns "".
    ''' </summary>
    Public Function Right(ByVal str As String, ByVal index As Integer) As String
        If (str.Length - index) > 0 Then
            Return str.Substring(str.Length - index)
        End If

        Return ""
    End Function

    ''' <summary>
    ''' Turns convtohex output back into characters and then again into codes, now space-terminated:
    ''' " 65 66" gives "65 66 ". Element 0 of the split is the empty text before the leading space
    ''' and is skipped. The trailing space lets visualizzaRiga flush the last code inside its loop.
    ''' </summary>
    Public Function cambia2(ByVal ss As String) As String
        Dim ss1 As String = ""
        Dim n As String = ""

        Dim ss0() As String = Split(ss, " ")
        For i = 1 To UBound(ss0)
            ss1 = ss1 & Chr(ss0(i))

        Next
        n = ""
        For j = 1 To Len(ss1)
            n = n & Asc(Mid(ss1, j, 1)) & " "
        Next

        Return n
    End Function

    ''' <summary>
    ''' Builds a dump of space-separated codes in ListExplane, 15 codes per row. The first column
    ''' has each code padded to three digits and the second has the matching characters. For "72 105
    ''' " the row is "072 105 " and "Hi". A final code with no trailing space is still added after
    ''' the loop.
    ''' </summary>
    Public Sub visualizzaRiga(ByVal stringa As String, ByVal tipo As String)
        Dim counter As Integer
        ListExplane.Items.Clear()
        Dim i As Long
        Dim Char1 As String
        Dim tmpValue1 As String = ""
        Dim tmpValue2 As String = ""
        Dim tmpValue3 As String = ""
        For i = 1 To Len(stringa)
            Dim item As New ListViewItem
            Char1 = Mid(stringa, i, 1)
            If Char1 = " " Then
                If Len(tmpValue3) > 0 Then
                    ' Pads to three digits. A one-digit code runs the loop for j = 1 and 2 and
                    ' gets two zeros, a two-digit code gets one zero, and a three-digit code gets
                    ' none.
                    For j = Len(tmpValue3) To 2
                        tmpValue3 = "0" & tmpValue3
                    Next
                    counter += 1
                    tmpValue1 &= tmpValue3 & " "
                    ' Code 000 shows as a space in plain mode and for Status rows in 5250 mode.
                    ' Other codes go through Chr in every case.
                    If (Check5250 = True And tipo = "Status") Or Check5250 = False Then
                        If tmpValue3 = "000" Then
                            tmpValue2 &= " "
                        Else
                            tmpValue2 &= Chr(tmpValue3)
                        End If
                    Else
                        tmpValue2 &= Chr(tmpValue3)
                    End If
                    tmpValue3 = ""

                    If counter = 15 Then
                        item.Text = tmpValue1
                        item.SubItems.Add(tmpValue2)
                        item.Font = New Font("Courier", 9, FontStyle.Regular)
                        ListExplane.Items.Add(item)
                        tmpValue1 = ""
                        tmpValue2 = ""
                        counter = 0
                    End If
                End If
            Else
                tmpValue3 &= Char1
            End If
        Next
        If tmpValue3 <> "" Then

            tmpValue1 &= tmpValue3
            ' Only this trailing code uses getStringFromEBCDIC for Client and Server rows in 5250
            ' mode.
            If Check5250 = True And (tipo = "Server" Or tipo = "Client") Then
                tmpValue2 &= getStringFromEBCDIC(tmpValue3)
            Else
                tmpValue2 &= Chr(tmpValue3)
            End If

        End If

        ' Flushes a last row of fewer than 15 codes.
        If tmpValue1 <> "" Then
            Dim item As New ListViewItem
            item.Text = tmpValue1
            item.SubItems.Add(tmpValue2)
            item.Font = New Font("Courier", 9, FontStyle.Regular)
            ListExplane.Items.Add(item)
        End If

    End Sub

    ''' <summary>
    ''' Splits the codes the same way as visualizzaRiga but returns only the character text, which
    ''' becomes column 3 for 5250 rows. Client and Server codes in 5250 mode are mapped with
    ''' getStringFromEBCDIC; otherwise Chr is used, with 000 shown as a space. Every 15 codes, the
    ''' characters collected so far are appended to the result.
    ''' </summary>
    Public Function visualizza5250(ByVal stringa As String, ByVal tipo As String) As String
        Dim counter As Integer
        Dim i As Long
        Dim Char1 As String
        Dim tmpValue1 As String = ""
        Dim tmpValue2 As String = ""
        Dim tmpValue3 As String = ""
        Dim tmpValue4 As String = ""
        For i = 1 To Len(stringa)
            Char1 = Mid(stringa, i, 1)
            If Char1 = " " Then
                If Len(tmpValue4) > 0 Then
                    For j = Len(tmpValue4) To 2
                        tmpValue4 = "0" & tmpValue4
                    Next
                    counter += 1
                    tmpValue2 &= tmpValue4 & " "
                    If (Check5250 = True And tipo = "Status") Or Check5250 = False Then
                        If tmpValue4 = "000" Then
                            tmpValue3 &= " "
                        Else
                            tmpValue3 &= Chr(tmpValue4)
                        End If
                    Else
                        tmpValue3 &= getStringFromEBCDIC(tmpValue4)
                    End If
                    tmpValue4 = ""

                    If counter = 15 Then
                        tmpValue1 &= tmpValue3
                        tmpValue2 = ""
                        tmpValue3 = ""
                        counter = 0
                    End If
                End If
            Else
                tmpValue4 &= Char1
            End If
        Next
        If tmpValue4 <> "" Then

            tmpValue2 &= tmpValue4
            If Check5250 = True And (tipo = "Server" Or tipo = "Client") Then
                tmpValue3 &= getStringFromEBCDIC(tmpValue4)
            Else
                tmpValue3 &= Chr(tmpValue4)
            End If

        End If

        ' Characters left after the last full group of 15 are appended after a space.
        If tmpValue2 <> "" Then
            tmpValue1 &= " " & tmpValue3
        End If
        Return tmpValue1
    End Function

    ''' <summary>
    ''' 000 maps to a space. Any other code is turned into an Integer and passed to Utility.E2A, and
    ''' the result is read as a hexadecimal number for Chr. So E2A must return hex digits; other
    ''' text makes the conversion throw.
    ''' </summary>
    Public Function getStringFromEBCDIC(ByVal carattere As String) As String
        Dim car1 As Integer
        If carattere = "000" Then
            car1 = carattere
            Return " "
        Else
            car1 = carattere
            Return Chr("&H" & Utility.E2A(car1))
        End If

    End Function

    ''' <summary>
    ''' Selects the first Server row and stores its index in itemServer. It warns when the list is
    ''' empty or has no Server row, and itemServer then keeps its old value.
    ''' </summary>
    Private Sub FirstServerItem()
        Dim trovato As Boolean = False
        If lstViewLog.Items.Count = 0 Then
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "No item found...")
            Return
        End If
        For j As Integer = 0 To lstViewLog.Items.Count - 1
            If lstViewLog.Items.Item(j).SubItems.Item(1).Text = "Server" Then
                itemServer = j
                trovato = True
                Exit For
            End If
        Next
        If trovato = True Then
            lstViewLog.Items.Item(itemServer).Selected = True
            lstViewLog.Items.Item(itemServer).EnsureVisible()
        Else
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "No item 'server'...")
        End If

    End Sub

    ''' <summary>
    ''' Reverses convtohex: " 65 66" gives "AB". Element 0 is skipped, so the input must start with
    ''' a space.
    ''' </summary>
    Public Function cambia(ByVal ss As String) As String


        Dim ss1() As String = Split(ss, " ")
        Dim n As String = ""
        For i = 1 To UBound(ss1)

            n = n & Chr(ss1(i))

        Next
        Return n

    End Function

    ''' <summary>
    ''' Restarts the replay listener on LocPort. Non-numeric text gives a warning and leaves the
    ''' listener as it was.
    ''' </summary>
    Public Sub Init_LocPort()

        Try
            If LocPort <> "" And IsNumeric(LocPort) Then
                loport = Int(LocPort)
                sockServer.Close()
                sockServer.LocalPort = loport
                sockServer.Listen()
            Else
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "The value typed is incorrect!")
            End If
        Catch ex As Exception

            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Adds the record just parsed from the stream, reading idDispositivo, dataTime and frase.
    ''' Unlike the file reader, an unknown code leaves the type column empty. Rows go in at the top,
    ''' newest first: into lstViewLog, or into lstShadow while scrolling is off. Setting
    ''' LogFileOpened lets search and Play work on live rows.
    ''' </summary>
    Public Sub insertFrase()

        Dim ii As String = ""
        Dim itemLog As New ListViewItem
        Try
            If idDispositivo = 49 Then
                ii = "Server"
            ElseIf idDispositivo = 50 Then
                ii = "Client"
            ElseIf idDispositivo = 51 Then
                ii = "Status"
            ElseIf idDispositivo = 90 Then
                ii = "Log"
            ElseIf idDispositivo = 91 Then
                ii = "Error"
            ElseIf idDispositivo = 80 Then
                ii = "ASR"
            ElseIf idDispositivo = 81 Then
                ii = "TTS"
            ElseIf idDispositivo = 82 Then
                ii = "Regex"
            ElseIf idDispositivo = 1 Then
                ii = "Performance"
            End If
            itemLog.Text = countOnLine.ToString
            itemLog.SubItems.Add(ii)
            itemLog.SubItems.Add(dataTime)
            ' Same column rule as OpenLogfile.
            If (itemLog.SubItems.Item(1).Text = "Client" Or itemLog.SubItems.Item(1).Text = "Server") And Check5250 = True Then
                Dim frase5250 As String = cambia2(convtohex(frase))
                itemLog.SubItems.Add(visualizza5250(frase5250, itemLog.SubItems.Item(1).Text))
            Else
                itemLog.SubItems.Add(frase)
            End If
            ' The text as received, which Play sends, as for the lines of a log file.
            itemLog.SubItems.Add(frase)
            If ScrollList = True Then
                lstViewLog.Items.Insert(0, itemLog)
                listValue.Items.Insert(0, frase)
            Else
                lstShadow.Items.Insert(0, itemLog)
                listValue.Items.Insert(0, frase)
            End If
            countOnLine += 1
            LogFileOpened = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Saves the accumulated received bytes unchanged, overwriting any existing file. The stream
    ''' already uses the file layout, so OpenLogfile can read the result.
    ''' </summary>
    Public Shared Sub WriteLog(ByVal logFileName As String)
        Try
            If TotalBytes Is Nothing Then
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "There are no data received.")
                Return
            End If
            System.IO.File.WriteAllBytes(logFileName, TotalBytes)
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error writing log file. " & ex.Message)
        End Try
    End Sub

    Private Sub lstViewLog_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
                                            Handles lstViewLog.MouseUp
        ' A right click opens the copy menu at the pointer.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ContextMenuStrip1.Show(lstViewLog, New Point(e.X, e.Y))
        End If

    End Sub

    ''' <summary>
    ''' Copies the display text in column 3, which for 5250 rows is the rendering rather than the
    ''' raw text.
    ''' </summary>
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        If lstViewLog.SelectedItems.Count <> 0 Then
            Clipboard.SetDataObject(lstViewLog.SelectedItems(0).SubItems(3).Text)
        End If
    End Sub

    Private Sub lstViewLog_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
                                            Handles lstViewLog.KeyDown
        If e.KeyCode = Keys.C Then
            If e.Modifiers = Keys.Control Then
                If lstViewLog.SelectedItems.Count <> 0 Then
                    Clipboard.SetDataObject(lstViewLog.SelectedItems(0).SubItems(3).Text)
                End If
            End If
        ElseIf e.KeyCode = Keys.Return Then
            ' Enter repeats the last search with the shared TxtToSearch, stepping to the next
            ' match.
            txtSearch(TxtToSearch)
        End If

    End Sub

    ''' <summary>
    ''' Only the replay client's disconnect clears connect here.
    ''' </summary>
    Private Sub sockClient_Disconnected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sockClient.Disconnected
        connect = False
        RibbonMenu.SimulationBut.Image = My.Resources.StartSimServerDisc
    End Sub

    ''' <summary>
    ''' Accepts each incoming request into sockClient, closing any earlier client, so one client is
    ''' served at a time.
    ''' </summary>
    Private Sub sockServer_ConnectionRequest(ByVal sender As System.Object, ByVal e As Winsock_Orcas.WinsockConnectionRequestEventArgs) Handles sockServer.ConnectionRequest
        Try
            connect = True
            sockClient.Close()
            sockClient.Accept(e.Client)
            RibbonMenu.SimulationBut.Image = My.Resources.StartSimServerCon
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Client messages are not parsed. In AutoLog mode each one makes cmdPlayItem send the next
    ''' Server line, so replay advances at the client's pace. Invoke moves the work onto the form's
    ''' thread.
    ''' </summary>
    Private Sub sockClient_DataArrival(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sockClient.DataArrival
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New delegatSockClient_DataArrival(AddressOf sockClient_DataArrival), New Object() {sender, e})
            Else
                If mAutoLog = False Then Return
                cmdPlayItem()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Parses the live stream with the state machine in stato, whose fields keep a half-read record
    ''' between calls. Each chunk is first appended to TotalBytes, then walked byte by byte. A
    ''' record may end anywhere in a chunk, and one chunk may hold several records.
    ''' </summary>
    Private Sub TcplogCli_DataArrival(ByVal sender As System.Object, ByVal e As Winsock_Orcas.WinsockDataArrivalEventArgs) Handles TcplogCli.DataArrival
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New DelegatTcplogCli_DataArrival(AddressOf TcplogCli_DataArrival), New Object() {sender, e})
                Exit Sub
            End If

            ' Only the position within the current chunk restarts; the parser state does not.
            pointer = 0

            Dim obj As Object = TcplogCli.Get()
            bytes = CType(obj, Byte())

            If mTotalBytes Is Nothing Then
                mTotalBytes = bytes
            Else
                ' For example, 100 stored bytes and a 30-byte chunk give a 130-byte array, with
                ' the new bytes at indexes 100 to 129.
                Dim temp(bytes.Length + TotalBytes.Length - 1) As Byte
                System.Buffer.BlockCopy(TotalBytes, 0, temp, 0, TotalBytes.Length)
                System.Buffer.BlockCopy(bytes, 0, temp, TotalBytes.Length, bytes.Length)
                mTotalBytes = temp.Clone
            End If

            While pointer < bytes.Length
                Select Case stato
                    ' Reads the type byte and resets the counters and the timestamp for the new
                    ' record.
                    Case 0
                        Try
                            idDispositivo = bytes(pointer)
                        Catch
                        Finally
                            pointer += 1                   ' readbyte
                            stato = 1                      ' Time
                            carLunData = 0
                            dataTime = ""
                            carLunghezza = 0
                        End Try
                    Case 1
                        Try
                            dataTime = dataTime & Chr(bytes(pointer))
                        Catch
                        Finally
                            pointer += 1
                            carLunData += 1
                            ' After 19 characters the length field follows.
                            If carLunData = 19 Then stato = 2
                        End Try
                    Case 2                                                  ' inizia lunghezza
                        Try
                            ' The length field is eight ASCII characters. Only digits are kept, so
                            ' "00000042" gives 42.
                            lunghezza(carLunghezza) = bytes(pointer)
                            carLunghezza += 1
                            pointer += 1
                            If carLunghezza = 8 Then
                                strLunghezza = ""
                                For lunData As Integer = 0 To 8
                                    If IsNumeric(Chr(lunghezza(lunData))) Then strLunghezza = strLunghezza & Chr(lunghezza(lunData))
                                Next
                                lunghezzaInt = CInt(strLunghezza)
                                carLunghezza = 0
                                frase = ""
                                stato = 3
                            End If
                            ' Resized on each length byte; the size set after the eighth byte is
                            ' the one state 3 fills.
                            ReDim count(lunghezzaInt - 1)
                        Catch ex As Exception
                            ' A length with no digits makes CInt throw. An error row is added,
                            ' parsing restarts at the type byte, and Return leaves the rest of the
                            ' chunk unparsed.
                            frase = "Error during analysis of streaming"
                            insertFrase()
                            stato = 0
                            Return
                        End Try
                    Case 3
                        Try
                            ' Collects payload bytes. Once lunghezzaInt of them are in, they are
                            ' decoded as UTF-8 and the row is added.
                            count(carLunghezza) = bytes(pointer)
                        Catch
                        Finally
                            pointer += 1
                            carLunghezza += 1
                            If carLunghezza = lunghezzaInt Then
                                Dim fraseString As String = System.Text.Encoding.UTF8.GetString(count)
                                frase += fraseString
                                insertFrase()
                                stato = 0
                            End If
                        End Try
                End Select
            End While
        Catch ex As Exception
            ' Any other failure also restarts the parser at the type byte.
            stato = 0
        End Try

    End Sub

    ''' <summary>
    ''' A new live session clears the file rows and FileName, restarts the numbering and resets the
    ''' parser, so the first byte is read as a type.
    ''' </summary>
    Private Sub TcplogCli_Connected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TcplogCli.Connected
        RibbonMenu.OnLineBut.Image = My.Resources.StartOnLineServerCon
        NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Information, NorderenMsgBox.Stile.OnlyOk, "Connected to vo-CE")
        RibbonMenu.Text = "vo-CE Tools"
        If mFileName <> "" Then
            lstViewLog.Items.Clear()
            mFileName = ""
        End If
        countOnLine = 1
        connect = True
        stato = 0
    End Sub

    ''' <summary>
    ''' Resetting stato discards any partial record, so a new connection starts from a record
    ''' boundary.
    ''' </summary>
    Private Sub TcplogCli_Disconnected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TcplogCli.Disconnected
        connect = False
        stato = 0
        RibbonMenu.OnLineBut.Image = My.Resources.StartOnLineServerDisc
    End Sub

    ''' <summary>
    ''' Same reset as on a disconnect.
    ''' </summary>
    Private Sub TcplogCli_ErrorReceived(ByVal sender As Object, ByVal e As Winsock_Orcas.WinsockErrorReceivedEventArgs) Handles TcplogCli.ErrorReceived
        connect = False
        stato = 0
        RibbonMenu.OnLineBut.Image = My.Resources.StartOnLineServerDisc
    End Sub

End Class
