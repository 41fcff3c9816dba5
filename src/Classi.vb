' Keeps one shared list of observers that subjects notify, plus two parallel registries that pair
' a socket connection (Socket or SocketStd) with a WinForms timer. aggiungiItem registers a
' connection and creates a disabled 125 ms timer tagged with the remote host. activeFlash later
' enables that timer when the host also names a row in FormIPDevLogAcq.Table. Each tick then
' blinks that row's IcoDownload and stops after eight ticks. Lookups, removal and state queries
' match entries by remote host, ignoring case, and each registry's list is Shared, so every
' instance sees the same entries.
Imports Winsock_Orcas

Public MustInherit Class Subject
    'Metto Queste due funzioni necessarie per Gestire l'invio o l'eliminazione
    'dei rispettivi observer
    Private Shared _observers As New ArrayList()

    Public Sub AddObserver(ByRef ob As Observer)
        ' Skipping an observer already present means each observer gets at most one Update per
        ' Notify call.
        If _observers.Contains(ob) Then
            'Ho già questo osservatore
        Else
            _observers.Add(ob)
        End If
    End Sub

    Public Sub RemoveObserver(ByRef ob As Observer)
        _observers.Remove(ob)
    End Sub


    ''' <summary>
    ''' Observers are called in the order they were added, and they receive Me rather than the
    ''' sender argument. An observer must not add or remove observers inside Update, since changing
    ''' the ArrayList during the For Each makes the enumeration throw.
    ''' </summary>
    Public Sub Notify(ByVal sender As Object, ByVal e As System.EventArgs, ByVal Tipo As TipoDato)
        'CUSTOM
        For Each ob As Observer In _observers
            ob.Update(Me, e, Tipo)
        Next
    End Sub

    ''' <summary>
    ''' Same loop as the other overload, also passing the form kind to each observer.
    ''' </summary>
    Public Sub Notify(ByVal sender As Object, ByVal e As System.EventArgs, ByVal Tipo As TipoDato, ByVal Form As TipoForm)
        'CUSTOM
        For Each ob As Observer In _observers
            ob.Update(Me, e, Tipo, Form)
        Next
    End Sub
End Class

''' <summary>
''' Holds one Socket together with the timer that blinks its row's download icon.
''' </summary>
Public Class ReportData
    Private mClient As Socket = Nothing
    Private mTime As System.Windows.Forms.Timer

    Public Property Client() As Socket
        Get
            Return mClient
        End Get
        Set(ByVal value As Socket)
            mClient = value
        End Set
    End Property
    Public Property Time() As System.Windows.Forms.Timer
        Get
            Return mTime
        End Get
        Set(ByVal value As System.Windows.Forms.Timer)
            mTime = value
        End Set
    End Property
End Class


''' <summary>
''' Same pairing as ReportData, but for a SocketStd connection.
''' </summary>
Public Class ReportDataLog
    Private mClient As SocketStd = Nothing
    Private mTime As System.Windows.Forms.Timer

    Public Property Client() As SocketStd
        Get
            Return mClient
        End Get
        Set(ByVal value As SocketStd)
            mClient = value
        End Set
    End Property
    Public Property Time() As System.Windows.Forms.Timer
        Get
            Return mTime
        End Get
        Set(ByVal value As System.Windows.Forms.Timer)
            mTime = value
        End Set
    End Property
End Class

Public Class ReportDatas
    ''' <summary>
    ''' Shared and created lazily by the first constructor, so Items and every instance method see
    ''' Nothing until some ReportDatas has been constructed or Items has been assigned.
    ''' </summary>
    Private Shared mItems As List(Of ReportData)
    Public Sub New()

        If mItems Is Nothing Then
            mItems = New List(Of ReportData)
        End If
    End Sub
    Public Shared Property Items() As List(Of ReportData)
        Get
            Return mItems
        End Get
        Set(ByVal value As List(Of ReportData))
            mItems = value
        End Set
    End Property

    ''' <summary>
    ''' Host names are compared upper-cased, so "plc1" finds "PLC1". The first match wins, and
    ''' Nothing comes back when no entry matches.
    ''' </summary>
    Public Function getItem(ByVal Nome As String) As Socket
        For Each f As ReportData In mItems
            If f.Client.RemoteHost.ToUpper = Nome.ToUpper Then
                Return f.Client
            End If
        Next
        Return Nothing
    End Function
    Public Function getItem(ByVal index As Integer) As Socket
        ' Valid indexes run from 0 to Count-1. With 3 items, index 3 or -1 returns Nothing.
        If index >= 0 And index < mItems.Count Then
            Return mItems(index).Client
        End If
        Return Nothing
    End Function

    Public Function removeItem(ByVal Nome As String) As Boolean
        For Each f As ReportData In mItems
            If f.Client.RemoteHost.ToUpper = Nome.ToUpper Then
                ' Returning right after Remove ends the enumeration before the changed list is
                ' read again. Only the first entry for that host is removed.
                mItems.Remove(f)
                Return True
            End If
        Next
        Return False
    End Function

    Public Function aggiungiItem(ByVal Client As Socket) As ReportData
        Dim f As New ReportData
        f.Client = Client
        Dim tmr As New System.Windows.Forms.Timer
        ' The host in Tag is how Time_Tick finds its row through sender.Tag. The timer stays
        ' disabled until activeFlash turns it on.
        tmr.Tag = Client.RemoteHost
        tmr.Interval = 125
        AddHandler tmr.Tick, AddressOf Time_Tick
        f.Time = tmr

        ' No duplicate check is made, so adding the same host twice gives two entries, and the
        ' lookups only ever reach the first one.
        mItems.Add(f)
        Return f
    End Function
    Public Function containItem(ByVal Nome As String) As Boolean
        For Each f As ReportData In mItems
            If f.Client.RemoteHost.ToUpper = Nome.ToUpper Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function stateItem(ByVal Nome As String) As WinsockStates
        For Each f As ReportData In mItems
            If f.Client.RemoteHost.ToUpper = Nome.ToUpper Then
                Return f.Client.State
            End If
        Next
        ' Nothing converts to the enum's zero value, so an unknown host cannot be told apart from
        ' a connection in whichever WinsockStates member is 0.
        Return Nothing
    End Function
    Public Sub activeFlash(ByVal Nome As String)
        Try
            For Each f As ReportData In mItems
                If f.Client.RemoteHost.ToUpper = Nome.ToUpper Then
                    ' The timer is enabled only if some table row's Name.Text equals RemoteHost
                    ' exactly, with case counting here, unlike the outer match. Any exception,
                    ' such as a missing table, is swallowed.
                    For i As Integer = 0 To FormIPDevLogAcq.Table.Count - 1
                        Dim fo = New Mesvalues
                        fo = FormIPDevLogAcq.Table.Item(i)
                        If f.Client.RemoteHost = fo.Name.Text Then
                            f.Time.Enabled = True
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Handles the Tick of every timer created by aggiungiItem, with sender being the timer itself.
    ''' Each tick flips the matching row's icon and appends "a" to the icon's Tag. Starting from an
    ''' empty Tag, the eighth tick makes its length 8, which is one second at 125 ms. That tick
    ''' stops the timer, hides the icon and clears Tag, so the next activeFlash blinks for a full
    ''' second again.
    ''' </summary>
    Public Sub Time_Tick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            For i As Integer = 0 To FormIPDevLogAcq.Table.Count - 1
                Dim fo As Mesvalues = FormIPDevLogAcq.Table.Item(i)
                ' This comparison is case-sensitive and relies on late binding of sender.Tag.
                If fo.Name.Text = sender.Tag Then
                    If fo.IcoDownload.Visible Then
                        fo.IcoDownload.Visible = False
                    Else
                        fo.IcoDownload.Visible = True
                    End If
                    fo.IcoDownload.Tag = fo.IcoDownload.Tag & "a"
                    If fo.IcoDownload.Tag.ToString.Length = 8 Then
                        sender.Enabled = False
                        fo.IcoDownload.Visible = False
                        fo.IcoDownload.Tag = ""
                        ' Only the first row whose name matches is handled on each tick.
                        Exit Sub
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
End Class

''' <summary>
''' Mirrors ReportDatas for SocketStd entries with a separate shared list. Both registries blink
''' rows of the same FormIPDevLogAcq.Table, so a host present in both makes two timers append to the
''' same icon Tag.
''' </summary>
Public Class ReportDatasLog
    Private Shared mItems As List(Of ReportDataLog)
    Public Sub New()

        If mItems Is Nothing Then
            mItems = New List(Of ReportDataLog)
        End If
    End Sub
    Public Shared Property Items() As List(Of ReportDataLog)
        Get
            Return mItems
        End Get
        Set(ByVal value As List(Of ReportDataLog))
            mItems = value
        End Set
    End Property

    Public Function getItem(ByVal Nome As String) As SocketStd
        For Each f As ReportDataLog In mItems
            If f.Client.RemoteHost.ToUpper = Nome.ToUpper Then
                Return f.Client
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Same range rule as in ReportDatas: any index outside 0 to Count-1 returns Nothing.
    ''' </summary>
    Public Function getItem(ByVal index As Integer) As SocketStd
        If index >= 0 And index < mItems.Count Then
            Return mItems(index).Client
        End If
        Return Nothing
    End Function

    Public Function removeItem(ByVal Nome As String) As Boolean
        For Each f As ReportDataLog In mItems
            If f.Client.RemoteHost.ToUpper = Nome.ToUpper Then
                mItems.Remove(f)
                Return True
            End If
        Next
        Return False
    End Function

    Public Function aggiungiItem(ByVal Client As SocketStd) As ReportDataLog
        Dim f As New ReportDataLog
        f.Client = Client
        Dim tmr As New System.Windows.Forms.Timer
        tmr.Tag = Client.RemoteHost
        tmr.Interval = 125
        AddHandler tmr.Tick, AddressOf Time_Tick
        f.Time = tmr

        mItems.Add(f)
        Return f
    End Function
    Public Function containItem(ByVal Nome As String) As Boolean
        For Each f As ReportDataLog In mItems
            If f.Client.RemoteHost.ToUpper = Nome.ToUpper Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Function stateItem(ByVal Nome As String) As WinsockStates
        For Each f As ReportDataLog In mItems
            If f.Client.RemoteHost.ToUpper = Nome.ToUpper Then
                Return f.Client.State
            End If
        Next
        ' As in ReportDatas, an unknown host returns the enum's zero value.
        Return Nothing
    End Function
    Public Sub activeFlash(ByVal Nome As String)
        Try
            For Each f As ReportDataLog In mItems
                If f.Client.RemoteHost.ToUpper = Nome.ToUpper Then
                    For i As Integer = 0 To FormIPDevLogAcq.Table.Count - 1
                        Dim fo = New Mesvalues
                        fo = FormIPDevLogAcq.Table.Item(i)
                        If f.Client.RemoteHost = fo.Name.Text Then
                            f.Time.Enabled = True
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same eight-tick blink as ReportDatas.Time_Tick, counted in the shared IcoDownload.Tag.
    ''' </summary>
    Public Sub Time_Tick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            For i As Integer = 0 To FormIPDevLogAcq.Table.Count - 1
                Dim fo As Mesvalues = FormIPDevLogAcq.Table.Item(i)
                If fo.Name.Text = sender.Tag Then
                    If fo.IcoDownload.Visible Then
                        fo.IcoDownload.Visible = False
                    Else
                        fo.IcoDownload.Visible = True
                    End If
                    fo.IcoDownload.Tag = fo.IcoDownload.Tag & "a"
                    If fo.IcoDownload.Tag.ToString.Length = 8 Then
                        sender.Enabled = False
                        fo.IcoDownload.Visible = False
                        fo.IcoDownload.Tag = ""
                        Exit Sub
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
End Class
