' Wraps a Winsock client for one host and port. Each of its four events (connect, disconnect,
' error, data arrival) is handed to a delegate supplied at construction, with the Winsock sender
' and event arguments passed through unchanged. Unlike Socket, it keeps no pending message and no
' requester, and it notifies no observers. Callers connect and send on their own.
Imports Winsock_Orcas

Public Class SocketStd
#Region "Variables declaration"
    WithEvents mClisock As Winsock
    Private mIp As String = ""
    Private mPort As Integer
    Private mConnessa As SocketConnessa
    Private mDisconnessa As SocketDisconnessa
    Private mErroreRicezione As SocketErroreRicezione
    Private mDatiRicevuti As SocketDatiRicevuti
#End Region

#Region "Constructor"

    Public Sub New(ByVal Ip As String, ByVal Port As Integer, ByVal Connesso As SocketConnessa, ByVal Disconnesso As SocketDisconnessa, ByVal ErroreRicezione As SocketErroreRicezione, ByVal DatiRicevuti As SocketDatiRicevuti)
        mClisock = New Winsock()
        mClisock.LegacySupport = True
        mIp = Ip
        mPort = Port
        mConnessa = Connesso
        mDisconnessa = Disconnesso
        mErroreRicezione = ErroreRicezione
        mDatiRicevuti = DatiRicevuti
        mClisock.RemoteHost = mIp
        mClisock.RemotePort = mPort
    End Sub
#End Region

#Region "Private Methods"

    Private Sub Connected(ByVal sender As Object, ByVal e As Winsock_Orcas.WinsockConnectedEventArgs) Handles mClisock.Connected
        ' Each handler invokes its delegate without a check, so all four delegates given to the
        ' constructor need to be non-Nothing.
        mConnessa.Invoke(sender, e)
    End Sub

    Private Sub DisConnected(ByVal sender As Object, ByVal e As System.EventArgs) Handles mClisock.Disconnected
        mDisconnessa.Invoke(sender, e)
    End Sub

    Private Sub ErrReceived(ByVal sender As Object, ByVal e As Winsock_Orcas.WinsockErrorReceivedEventArgs) Handles mClisock.ErrorReceived
        mErroreRicezione.Invoke(sender, e)
    End Sub

    Private Sub DataReceived(ByVal sender As Object, ByVal e As Winsock_Orcas.WinsockDataArrivalEventArgs) Handles mClisock.DataArrival
        mDatiRicevuti.Invoke(sender, e)
    End Sub

#End Region

#Region "Public Methods"
    ''' <summary>
    ''' The sender argument is not used; the data goes straight to the Winsock.
    ''' </summary>
    Public Sub Send(ByVal sender As Object, ByVal Data As String)
        mClisock.Send(Data)
    End Sub

    Public Sub Connect()
        ' Host and port come from the constructor. Nothing is sent when the link opens, so the
        ' caller sends once its Connessa delegate has run.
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
