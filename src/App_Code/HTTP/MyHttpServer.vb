' Bridges the base HttpServer to RaiseHTTPEvent: a GET writes a success response first and passes
' the URL, while a POST passes the full request body read to its end.
Imports System.Net.Sockets
Imports System.IO
Imports nordeRen.RibbonMenu

Namespace App_Code.HTTP
Public Class MyHttpServer
    Inherits HttpServer

    Public Sub New(ByVal port As Integer)
        MyBase.New(port)
    End Sub

    Public Overrides Sub handleGETRequest(ByVal p As HttpProcessor)
        p.writeSuccess()

        RaiseHTTPEvent("GET", p.http_url, p)
    End Sub

    Public Overrides Sub handlePOSTRequest(ByVal p As HttpProcessor, ByVal inputData As StreamReader)
        Dim data As String = inputData.ReadToEnd()
        RaiseHTTPEvent("POST", data, p)

    End Sub

End Class
End Namespace
