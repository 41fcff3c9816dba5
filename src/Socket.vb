' Wraps a Winsock client bound to one host and port, and reports its events to observers through
' the Subject base, starting with the form given to the constructor. Connect stores a message and
' the object that asked for it. Once the connection opens, observers are notified and the stored
' message is sent. Error and send-completion events are forwarded only when the last requester
' passed to Send or Connect is exactly a Messenger or a StoreSoundSamples. The notification is
' then tagged with the matching form type.
Imports Winsock_Orcas

Public Class Socket
    Inherits Subject

#Region "Properties"
    Private WithEvents mClisock As Winsock

#End Region

#Region "Variables declaration"
    Private mIp As String = ""
    Private mPort As Integer
    Private mData As String
    Private mClassCalled As Object
#End Region

    Public Sub New(ByVal Ip As String, ByVal Port As Integer, ByVal Form As System.Windows.Forms.Form)
        MyBase.New()
        mClisock = New Winsock()
        mClisock.LegacySupport = True
        mIp = Ip
        mPort = Port
        mClisock.RemoteHost = mIp
        mClisock.RemotePort = mPort

        'valorizzazione observer
        AddObserver(Form)
    End Sub

#Region "Private Methods"

    Private Sub Connected(ByVal sender As Object, ByVal e As Winsock_Orcas.WinsockConnectedEventArgs) Handles mClisock.Connected
        Dim tipo As TipoDato = TipoDato.Connessione
        Notify(Me, e, tipo)
        ' The message saved by Connect goes out only here, after the link is reported open, so one
        ' Connect call both connects and delivers its data.
        mClisock.Send(mData)
    End Sub

    Private Sub DisConnected(ByVal sender As Object, ByVal e As System.EventArgs) Handles mClisock.Disconnected
        Dim tipo As TipoDato = TipoDato.Disconnessione
        Notify(Me, e, tipo)
    End Sub

    Private Sub ErrReceived(ByVal sender As Object, ByVal e As Winsock_Orcas.WinsockErrorReceivedEventArgs) Handles mClisock.ErrorReceived
        Dim tipo As TipoDato = TipoDato.Errore
        ' The type comparison is exact, so a subclass of Messenger is not recognized, and any
        ' other requester gets no notification at all.
        If mClassCalled.GetType() Is GetType(Messenger) Then
            Notify(sender, e, tipo, TipoForm.Messenger)
        ElseIf mClassCalled.GetType() Is GetType(StoreSoundSamples) Then
            Notify(sender, e, tipo, TipoForm.StoreSoundSamples)
        End If
    End Sub

    ''' <summary>
    ''' Evento generato quando sono stati spediti i dati
    ''' </summary>
    Private Sub SendCompleted(ByVal sender As Object, ByVal e As Winsock_Orcas.WinsockSendEventArgs) Handles mClisock.SendComplete
        Dim tipo As TipoDato = TipoDato.DatiInviati
        If mClassCalled.GetType() Is GetType(Messenger) Then
            Notify(sender, e, tipo, TipoForm.Messenger)
        ElseIf mClassCalled.GetType() Is GetType(StoreSoundSamples) Then
            Notify(sender, e, tipo, TipoForm.StoreSoundSamples)
        End If

    End Sub

#End Region

#Region "Public Methods"
    Public Sub Send(ByVal sender As Object, ByVal Data As String)
        ' The sender recorded here decides which TipoForm the later SendComplete or error
        ' notification carries.
        mClassCalled = sender
        mClisock.Send(Data)
    End Sub

    Public Sub Connect(ByVal sender As Object, ByVal Data As String)
        ' mData is held until the Connected handler sends it; a second Connect before then
        ' replaces it.
        mData = Data
        mClassCalled = sender
        mClisock.Connect(mIp, mPort)
    End Sub

    Public Function State() As WinsockStates
        Return mClisock.State
    End Function

    Public Sub Close()
        mClisock.Close()
    End Sub

    Public Function RemoteHost() As String
        Return mClisock.RemoteHost
    End Function
#End Region

End Class
