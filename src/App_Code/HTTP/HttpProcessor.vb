Imports System.Net.Sockets
Imports System.IO
Imports System.Text

Namespace App_Code.HTTP
''' <summary>
''' One HTTP request: reads its request line, headers and body, hands it to the server, and sends
''' back what the handlers write to outputStream.
''' </summary>
Public Class HttpProcessor

    Private ReadOnly socket As TcpClient
    Private ReadOnly srv As HttpServer
    Private inputStream As Stream
    ''' <summary>
    ''' The server's handlers write the response through this writer, and process flushes it after
    ''' the handler returns.
    ''' </summary>
    Public outputStream As StreamWriter

    Public http_method As String = ""
    Public http_url As String = ""
    Public http_protocol_versionstring As String = ""
    ''' <summary>
    ''' Keys are the header names as sent, and the lookup is case-sensitive. A repeated header keeps
    ''' its last value.
    ''' </summary>
    Public httpHeaders As New Hashtable

    Public Sub New(ByVal s As TcpClient, ByVal srv As HttpServer)
        socket = s
        Me.srv = srv
    End Sub

    ''' <summary>
    ''' Reads bytes up to LF or the end of the stream and drops every CR, so both CRLF and a bare LF
    ''' end a line. Each byte becomes one char as it is, so multi-byte UTF-8 is not decoded. At the
    ''' end of the stream it returns what it has, possibly an empty string.
    ''' </summary>
    Private Function streamReadLine(ByVal stream As Stream) As String
        Dim data As New StringBuilder
        Do
            Dim c As Integer = stream.ReadByte()
            If c = -1 OrElse c = 10 Then Exit Do
            If c <> 13 Then data.Append(ChrW(c))
        Loop
        Return data.ToString()
    End Function

    Public Sub process()
        Try
            ' The body is later read from this same buffered stream, so the bytes it has already
            ' pulled past the headers are not lost.
            inputStream = New BufferedStream(socket.GetStream())
            ' UTF8Encoding(False) writes no byte-order mark before the status line.
            outputStream = New StreamWriter(socket.GetStream(), New UTF8Encoding(False))
            ' The line must split into exactly three parts on single spaces, e.g. "GET /a
            ' HTTP/1.1". Anything else throws, and Finally closes the socket with no reply.
            Dim request As String() = streamReadLine(inputStream).Split(" "c)
            If request.Length <> 3 Then Throw New IOException("Invalid http request line")
            http_method = request(0).ToUpper()
            http_url = request(1)
            http_protocol_versionstring = request(2)
            Dim line As String = streamReadLine(inputStream)
            ' Headers end at the first empty line or at the end of the stream.
            While line <> ""
                Dim separator As Integer = line.IndexOf(":"c)
                ' The line is split at its first colon, so "Host: h:80" stores Host as "h:80".
                ' Lines with no colon, or starting with one, are skipped.
                If separator > 0 Then httpHeaders(line.Substring(0, separator)) = line.Substring(separator + 1).Trim()
                line = streamReadLine(inputStream)
            End While
            If http_method = "GET" Then
                srv.handleGETRequest(Me)
            ElseIf http_method = "POST" Then
                Dim length As Integer = 0
                ' Only the exact spelling Content-Length sets the length. Without that header the
                ' body is empty.
                If httpHeaders.ContainsKey("Content-Length") Then length = CInt(httpHeaders("Content-Length"))
                ' An upper bound of length - 1 gives length bytes; a length of 0 gives an empty
                ' array.
                Dim body(length - 1) As Byte
                Dim read As Integer = 0
                ' Read can return fewer bytes than asked, so the loop repeats. If the client stops
                ' early, only the bytes actually read reach the handler.
                While read < length
                    Dim n As Integer = inputStream.Read(body, read, length - read)
                    If n = 0 Then Exit While
                    read += n
                End While
                srv.handlePOSTRequest(Me, New StreamReader(New MemoryStream(body, 0, read)))
            End If
            ' Sends what the handler wrote before Finally closes the socket.
            outputStream.Flush()
        Catch ex As Exception
        Finally
            socket.Close()
        End Try
    End Sub

    ''' <summary>
    ''' These headers and the blank line after them must be written before any body text the handler
    ''' writes to outputStream.
    ''' </summary>
    Public Sub writeSuccess()
        outputStream.Write("HTTP/1.0 200 OK" & vbCrLf)
        outputStream.Write("Content-Type: text/html" & vbCrLf)
        outputStream.Write("Connection: close" & vbCrLf)
        outputStream.Write(vbCrLf)
    End Sub
End Class
End Namespace
