' Stand-in for vo-CE PC, the maker's voice client for a PC, which can't be had here. Started with a
' project's vo-CE.ini, it reads the interface server's address from the ini's [NETWORK] group
' (HOST, PORT), connects to it, says it is ready, and answers each line it receives with the text
' between the project's start and stop tags, as the words it would speak.
'
' Start: mono Vo-CE.exe path/to/vo-CE.ini
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

Public Module VoCE
    Public Function Main(ByVal args As String()) As Integer
        If args.Length = 0 OrElse Not File.Exists(args(0)) Then
            Console.Error.WriteLine("usage: Vo-CE.exe vo-CE.ini")
            Return 2
        End If
        Dim ini As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Dim gruppo As String = ""
        For Each riga As String In File.ReadAllLines(args(0))
            If riga.StartsWith("[") Then
                gruppo = riga.Trim()
            ElseIf riga.Contains("=") Then
                ini(gruppo & riga.Substring(0, riga.IndexOf("=")).Trim()) = riga.Substring(riga.IndexOf("=") + 1).Trim()
            End If
        Next
        Dim valore As Func(Of String, String) = Function(k) If(ini.ContainsKey(k), ini(k), "")
        Dim inizio As String = Tag(valore("[MAIN]STARTSPEAK"))
        Dim fine As String = Tag(valore("[MAIN]STOPSPEAK"))
        Dim latin1 As Encoding = Encoding.GetEncoding(28591)
        Using client As New TcpClient(valore("[NETWORK]HOST"), CInt(valore("[NETWORK]PORT")))
            Dim stream As NetworkStream = client.GetStream()
            Dim writer As New StreamWriter(stream, latin1) With {.AutoFlush = True, .NewLine = vbCrLf}
            Dim reader As New StreamReader(stream, latin1)
            writer.WriteLine("vo-CE " & valore("[MAIN]TLW") & " ready")
            Console.WriteLine("vo-CE connected to " & valore("[NETWORK]HOST") & ":" & valore("[NETWORK]PORT"))
            Dim ricevuto As String = reader.ReadLine()
            While ricevuto IsNot Nothing
                Dim testo As String = ricevuto
                Dim a As Integer = If(inizio = "", -1, testo.IndexOf(inizio))
                Dim b As Integer = If(fine = "", -1, testo.LastIndexOf(fine))
                If a >= 0 AndAlso b > a Then testo = testo.Substring(a + inizio.Length, b - a - inizio.Length)
                writer.WriteLine("SAY " & testo)
                ricevuto = reader.ReadLine()
            End While
        End Using
        Return 0
    End Function

    ''' <summary>A tag stored as three-digit codes, as characters.</summary>
    Private Function Tag(ByVal codici As String) As String
        Dim testo As New StringBuilder()
        For i As Integer = 0 To codici.Length - 3 Step 3
            testo.Append(ChrW(CInt(codici.Substring(i, 3))))
        Next
        Return testo.ToString()
    End Function
End Module
