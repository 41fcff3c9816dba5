Imports System.Net
Imports System.Net.Sockets
Imports System.IO
Imports System.Threading

Namespace App_Code.HTTP
''' <summary>
''' A small HTTP server: it listens on its port on its own thread and hands each request to an
''' HttpProcessor, which calls handleGETRequest or handlePOSTRequest.
''' </summary>
Public MustInherit Class HttpServer

    Protected port As Integer
    Private listener As TcpListener
    Private is_active As Boolean

    Public Event HTTPEvent As HTTPEventHandler

    Public Sub New(ByVal port As Integer)
        Me.port = port
    End Sub

    ''' <summary>Starts listening on a thread of its own.</summary>
    Public Sub Start()
        listener = New TcpListener(IPAddress.Any, port)
        listener.Start()
        is_active = True
        Dim t As New Thread(AddressOf listen)
        t.IsBackground = True
        t.Start()
    End Sub

    Public Sub [Stop]()
        is_active = False
        If listener IsNot Nothing Then listener.Stop()
    End Sub

    Private Sub listen()
        While is_active
            Dim client As TcpClient
            Try
                client = listener.AcceptTcpClient()
            Catch
                Return
            End Try
            Dim processor As New HttpProcessor(client, Me)
            Dim t As New Thread(AddressOf processor.process)
            t.IsBackground = True
            t.Start()
        End While
    End Sub

    Public MustOverride Sub handleGETRequest(ByVal p As HttpProcessor)

    Public MustOverride Sub handlePOSTRequest(ByVal p As HttpProcessor, ByVal inputData As StreamReader)

    Protected Sub RaiseHTTPEvent(ByVal tipo As String, ByVal dati As String, ByVal p As HttpProcessor)
        RaiseEvent HTTPEvent(tipo, dati, p)
    End Sub
End Class
End Namespace
