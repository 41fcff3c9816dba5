Imports Winsock_Orcas

''' <summary>
''' The training server: sockSrv listens for a device and hands its connection to a client socket.
''' Each line the device sends is raised as OnProcessAnswer; SendString answers it.
''' </summary>
Public Class Link

    Public Event Connected As ClientConnectedEventHandler
    Public Event Disconnected()
    Public Event OnProcessAnswer(ByVal answer As String)

    Public WithEvents sockSrv As New Winsock
    Private WithEvents sockCli As New Winsock
    Private mRicevuto As String = ""

    Private Shared mPort As Integer
    ''' <summary>The local port saved in TrainSettings; 0 keeps the port set on sockSrv.</summary>
    Public Shared Property Port() As Integer
        Get
            Return mPort
        End Get
        Set(ByVal value As Integer)
            mPort = value
        End Set
    End Property

    Private Shared mStarted As Boolean
    Public Shared ReadOnly Property Started() As Boolean
        Get
            Return mStarted
        End Get
    End Property

    Public Sub New()
        sockSrv.LegacySupport = True
        sockCli.LegacySupport = True
    End Sub

    Public Sub StartServer()
        If mPort <> 0 Then sockSrv.LocalPort = mPort
        sockSrv.Listen()
        mStarted = True
    End Sub

    Public Sub StopServer()
        sockCli.Close()
        sockSrv.Close()
        mStarted = False
    End Sub

    ''' <summary>Sends text to the connected device; index numbers the connection (one device).</summary>
    Public Sub SendString(ByVal index As Integer, ByVal text As String)
        sockCli.Send(text)
    End Sub

    Private Sub sockSrv_ConnectionRequest(ByVal sender As Object, ByVal e As WinsockConnectionRequestEventArgs) Handles sockSrv.ConnectionRequest
        mRicevuto = ""
        sockCli.Accept(e.Client)
    End Sub

    Private Sub sockCli_Connected(ByVal sender As Object, ByVal e As WinsockConnectedEventArgs) Handles sockCli.Connected
        RaiseEvent Connected(Me, New ConnectedEventArgs(sockCli.RemoteHost))
    End Sub

    Private Sub sockCli_Disconnected(ByVal sender As Object, ByVal e As EventArgs) Handles sockCli.Disconnected
        RaiseEvent Disconnected()
    End Sub

    Private Sub sockCli_DataArrival(ByVal sender As Object, ByVal e As WinsockDataArrivalEventArgs) Handles sockCli.DataArrival
        For Each riga As String In Utility.RigheRicevute(mRicevuto, CType(sockCli.Get(), Byte()))
            RaiseEvent OnProcessAnswer(riga)
        Next
    End Sub
End Class
