Imports System.Threading

''' <summary>
''' Runs a test's steps on a UI thread of their own, as the program runs, and answers the modal
''' dialogs they open: each message box is recorded in Messages and answered with the next of
''' Answers (OK when none is queued); a handler queued with OnDialog fills the next dialog of its
''' type.
''' </summary>
Public Module Ui
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Answers As New Queue(Of String)
    Private ReadOnly Handlers As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    ''' <summary>The dialogs answered while they stay shown; a dialog shown again is answered again.</summary>
    Private ReadOnly Answered As New HashSet(Of Form)

    Public ReadOnly Property Documents As String
        Get
            Return Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        End Get
    End Property

    Public Sub OnDialog(Of T As Form)(ByVal handler As Action(Of T))
        Handlers.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) handler(CType(f, T))))
    End Sub

    ''' <summary>Runs body on a new STA thread with its own main window, disposed at the end.</summary>
    Public Sub Run(ByVal body As Action(Of RibbonMenu))
        Messages.Clear()
        Answers.Clear()
        Handlers.Clear()
        Answered.Clear()
        ' The project configuration is shared by the whole process, as when the program runs once.
        Configurazione.Instance.Items.Clear()
        Configurazione.Instance.ItemsOrig.Clear()
        ' Each test starts from the databases and settings shipped beside the program, which it copies
        ' at load when they are missing.
        Dim database As String = Path.Combine(Documents, "vo-CE Tools", "database")
        If Directory.Exists(database) Then Directory.Delete(database, True)
        Dim failure As Exception = Nothing
        Dim t As New Thread(Sub()
                                Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
                                AddHandler timer.Tick, AddressOf AnswerDialogs
                                timer.Start()
                                Dim menu As RibbonMenu = Nothing
                                Try
                                    menu = nordeRen.My.MyProject.Forms.RibbonMenu
                                    menu.Show()
                                    body(menu)
                                Catch ex As Exception
                                    failure = ex
                                Finally
                                    timer.Stop()
                                    If menu IsNot Nothing Then menu.Dispose()
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        If Not t.Join(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("The UI steps did not end. Messages: " & String.Join(" | ", Messages))
        If failure IsNot Nothing Then Throw New Exception(failure.GetBaseException().Message, failure)
    End Sub

    ''' <summary>Raises a control's event as the user's action does, through its protected On... method.</summary>
    Public Sub Raise(ByVal target As Object, ByVal onMethod As String, ByVal args As EventArgs)
        target.GetType().GetMethods(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).
            First(Function(m) m.Name = onMethod AndAlso m.GetParameters().Length = 1 AndAlso m.GetParameters()(0).ParameterType.IsInstanceOfType(args)).
            Invoke(target, {args})
    End Sub

    ''' <summary>Clicks a control: a mouse click raises Click with its MouseEventArgs.</summary>
    Public Sub Click(ByVal target As Control)
        Raise(target, "OnClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
    End Sub

    ''' <summary>Drops a file on the main window's panel, as the user does from a file manager.</summary>
    Public Sub DropFile(ByVal menu As RibbonMenu, ByVal file As String)
        Dim data As New DataObject(DataFormats.FileDrop, New String() {file})
        Raise(menu.Panel1, "OnDragEnter", New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None))
        Raise(menu.Panel1, "OnDragDrop", New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    ''' <summary>A new project folder made from the shipped defaults of a language, as New makes it.</summary>
    Public Function CopyOfDefaults(ByVal name As String, Optional ByVal lan As String = "ENG") As String
        Dim folder As String = Path.Combine(Documents, "vo-CE Tools", "My vo-CE installations", name)
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        For Each f As String In Directory.GetFiles(Path.Combine(Application.StartupPath, "defaultFiles", lan))
            File.Copy(f, Path.Combine(folder, Path.GetFileName(f)))
        Next
        Return Path.Combine(folder, "vo-CE.ini")
    End Function

    ''' <summary>The text boxes of a row that a form builds at run time (Tag = row index), left to right.</summary>
    Public Function RowBoxes(ByVal parent As Control, ByVal row As Integer) As TextBox()
        Dim found As New List(Of TextBox)
        Dim visit As Action(Of Control) = Nothing
        visit = Sub(c)
                    For Each child As Control In c.Controls
                        If TypeOf child Is TextBox AndAlso CStr(child.Tag) = row.ToString() Then found.Add(CType(child, TextBox))
                        visit(child)
                    Next
                End Sub
        visit(parent)
        Return found.OrderBy(Function(t) t.Left).ToArray()
    End Function

    ''' <summary>Types a text into a box and presses a key, as the user does.</summary>
    Public Sub TypeAndPress(ByVal box As TextBox, ByVal text As String, Optional ByVal key As Keys = Keys.Enter)
        box.Text = text
        Raise(box, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    ''' <summary>The value of a key as the file holds it.</summary>
    Public Function IniValue(ByVal ini As String, ByVal key As String) As String
        Return File.ReadAllLines(ini).First(Function(l) l.StartsWith(key & "=")).Substring(key.Length + 1)
    End Function

    ''' <summary>Adds a device to a device list with the New icon, typing its IP and description.</summary>
    Public Sub AddDevice(ByVal devices As IPDevices, ByVal ip As String, ByVal description As String)
        Click(devices.IconOpen)
        Dim row As TextBox() = RowBoxes(devices, devices.Table.Count - 1)
        row(0).Text = ip
        TypeAndPress(row(1), description)
    End Sub

    Private Function RowOf(ByVal devices As IPDevices, ByVal ip As String) As Object
        Return devices.Table.Cast(Of DictionaryEntry).FirstOrDefault(Function(d) CType(d.Value, Mesvalues).Name.Text = ip).Key
    End Function

    ''' <summary>Adds the devices missing from the list (adding rebuilds the rows and clears their marks).</summary>
    Public Sub EnsureDevices(ByVal devices As IPDevices, ByVal ParamArray ips As String())
        For Each ip As String In ips
            If RowOf(devices, ip) Is Nothing Then AddDevice(devices, ip, "Device " & ip)
        Next
    End Sub

    ''' <summary>Marks devices of the list with their check icons, adding the missing ones first.</summary>
    Public Sub MarkDevices(ByVal devices As IPDevices, ByVal ParamArray ips As String())
        EnsureDevices(devices, ips)
        For Each ip As String In ips
            Click(devices.Controls.OfType(Of Panel).SelectMany(Function(p) p.Controls.OfType(Of PictureBox)).
                  First(Function(p) p.Image Is devices.IconMark.Image AndAlso CStr(p.Tag) = RowOf(devices, ip).ToString()))
        Next
    End Sub

    Private mLcfService As Thread

    ''' <summary>Starts the stand-in LCF service once, on the address of the program's settings.</summary>
    Public Sub StartLcfService()
        If mLcfService IsNot Nothing Then Return
        mLcfService = New Thread(Sub() LcfService.Main(New String() {"http://127.0.0.1:8731/"})) With {.IsBackground = True}
        mLcfService.Start()
        Thread.Sleep(500)
    End Sub

    ''' <summary>A port of this machine that nothing listens on.</summary>
    Public Function FreePort() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    Public Function FormOf(Of T As Form)() As T
        Return RibbonMenu.Forms.OfType(Of T)().First()
    End Function

    ''' <summary>Lets the UI thread process its messages for a while.</summary>
    Public Sub Pump(Optional ByVal milliseconds As Integer = 300)
        Dim fine As DateTime = DateTime.Now.AddMilliseconds(milliseconds)
        While DateTime.Now < fine
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Pumps messages until the condition holds, or fails after a time.</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), ByVal what As String, Optional ByVal seconds As Integer = 10)
        Dim fine As DateTime = DateTime.Now.AddSeconds(seconds)
        While Not condition()
            If DateTime.Now > fine Then Throw New TimeoutException("Waited in vain for " & what & ". Messages: " & String.Join(" | ", Messages))
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    Private Sub Answer(ByVal f As Form)
        Answered.Add(f)
        Dim hidden As EventHandler = Nothing
        hidden = Sub()
                     If f.Visible Then Return
                     Answered.Remove(f)
                     RemoveHandler f.VisibleChanged, hidden
                 End Sub
        AddHandler f.VisibleChanged, hidden
    End Sub

    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.IsDisposed OrElse Not f.Visible OrElse Answered.Contains(f) Then Continue For
            If TypeOf f Is NorderenMsgBox Then
                Answer(f)
                Messages.Add(f.Controls("lblMessage").Text)
                Dim button As Button = CType(f.Controls.Find(If(Answers.Count > 0, Answers.Dequeue(), "OK"), True)(0), Button)
                f.BeginInvoke(New MethodInvoker(AddressOf button.PerformClick))
                Return
            End If
            For i As Integer = 0 To Handlers.Count - 1
                If Handlers(i).Key Is f.GetType() Then
                    Answer(f)
                    Dim h As Action(Of Form) = Handlers(i).Value
                    Handlers.RemoveAt(i)
                    ' Run after this tick, so that the message boxes the handler opens are answered.
                    f.BeginInvoke(New MethodInvoker(Sub() h(f)))
                    Return
                End If
            Next
        Next
    End Sub
End Module
