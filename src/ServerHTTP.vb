Imports nordeRen.App_Code.HTTP

''' <summary>
''' The interface server over HTTP (protocol 2), through MyHttpServer: each GET or POST a device
''' makes is listed as a row, and is answered with the text the user last sent, wrapped in the
''' project's start and stop tags.
''' </summary>
Public Class ServerHTTP
    Inherits Server

    Private WithEvents mHttp As MyHttpServer
    Private mRisposta As String = ""

    Protected Overrides ReadOnly Property Nome() As String
        Get
            Return "HTTP"
        End Get
    End Property

    Public Overrides Sub Avvia()
        Try
            StopHTTP()
            mHttp = New MyHttpServer(SerSettings.LocPort)
            mHttp.Start()
            StatusLbl.Text = Nome & " server listening on port " & SerSettings.LocPort
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Unable to start server. " & ex.Message)
        End Try
    End Sub

    Public Overrides Sub Ferma()
        StopHTTP()
        StatusLbl.Text = "Stopped"
    End Sub

    ''' <summary>Stops the HTTP server.</summary>
    Public Sub StopHTTP()
        If mHttp IsNot Nothing Then
            mHttp.Stop()
            mHttp = Nothing
        End If
    End Sub

    Protected Overrides Sub Invia(ByVal testo As String)
        mRisposta = testo
    End Sub

    Private Delegate Sub DelegatRichiesta(ByVal tipo As String, ByVal dati As String)

    ''' <summary>Raised on the server's thread: answers at once, and lists the request on the form's.</summary>
    Private Sub mHttp_HTTPEvent(ByVal tipo As String, ByVal dati As String, ByVal p As HttpProcessor) Handles mHttp.HTTPEvent
        If tipo = "POST" Then p.writeSuccess()
        p.outputStream.Write(mRisposta)
        BeginInvoke(New DelegatRichiesta(AddressOf Richiesta), tipo, dati)
    End Sub

    Private Sub Richiesta(ByVal tipo As String, ByVal dati As String)
        AggiungiRiga(tipo & " " & dati)
    End Sub
End Class
