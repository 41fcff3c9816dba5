' Stand-in for the maker's LCF web service, which compiles a .bnf grammar into the .lcf that the
' device loads; the service can't be had here. It serves the SOAP call GetLCF(language, fileName,
' buffer) on this machine and answers with an .lcf it compiles from the grammar it receives: the
' grammar's header, its vocabulary and its rules with the rule references resolved. A grammar it
' can't read gets a SOAP fault.
'
' Start: mono LcfService.exe [prefix]   (default http://127.0.0.1:8731/, the address in My.Settings)
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

Public Module LcfService
    Private ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private ReadOnly Tempuri As XNamespace = "http://tempuri.org/"

    Public Sub Main(ByVal args As String())
        Dim prefix As String = If(args.Length > 0, args(0), "http://127.0.0.1:8731/")
        Dim listener As New HttpListener()
        listener.Prefixes.Add(prefix)
        listener.Start()
        Console.WriteLine("LCF service listening on " & prefix)
        Do
            Serve(listener.GetContext())
        Loop
    End Sub

    ''' <summary>Answers one request: the compiled grammar, or a SOAP fault.</summary>
    Public Sub Serve(ByVal context As HttpListenerContext)
        Dim answer As XElement
        Try
            Dim call1 As XElement = XDocument.Load(context.Request.InputStream).Descendants(Tempuri + "GetLCF").Single()
            Dim grammar As String = Encoding.UTF8.GetString(Convert.FromBase64String(call1.Element(Tempuri + "buffer").Value))
            Dim lcf As Byte() = Compile(call1.Element(Tempuri + "language").Value, call1.Element(Tempuri + "fileName").Value, grammar)
            answer = New XElement(Tempuri + "GetLCFResponse", New XElement(Tempuri + "GetLCFResult", Convert.ToBase64String(lcf)))
            context.Response.StatusCode = 200
        Catch ex As Exception
            answer = New XElement(Soap + "Fault", New XElement("faultcode", "soap:Client"), New XElement("faultstring", ex.Message))
            context.Response.StatusCode = 500
        End Try
        Dim envelope As New XDocument(New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", Soap.NamespaceName), New XElement(Soap + "Body", answer)))
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(envelope.Declaration?.ToString() & envelope.ToString(SaveOptions.DisableFormatting))
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.ContentLength64 = bytes.Length
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
        context.Response.Close()
    End Sub

    ''' <summary>
    ''' Compiles a grammar of the shape "#BNF...", "!grammar name;", "!language ...;", "!start &lt;rule&gt; ...;"
    ''' and rules "&lt;name&gt;: words | &lt;rule&gt; ...;". Fails on a missing header or start, on a
    ''' malformed statement and on a rule used but not defined.
    ''' </summary>
    Public Function Compile(ByVal language As String, ByVal fileName As String, ByVal grammar As String) As Byte()
        Dim lines As String() = grammar.Split({vbCrLf, vbLf}, StringSplitOptions.None)
        If Not lines.Any(Function(l) l.TrimStart().StartsWith("#BNF")) Then Throw New FormatException(fileName & ": the #BNF header is missing.")
        Dim statements As String() = String.Join(" ", lines.Where(Function(l) Not l.TrimStart().StartsWith("#BNF"))).Split(";"c).
            Select(Function(s) s.Trim()).Where(Function(s) s <> "").ToArray()
        Dim header As New List(Of String)
        Dim start As String() = Nothing
        Dim rules As New List(Of KeyValuePair(Of String, String))
        For Each st As String In statements
            Dim m As Match = Regex.Match(st, "^!start((\s+<[^<>\s]+>)+)$")
            If m.Success Then
                start = m.Groups(1).Value.Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(r) r.Trim("<"c, ">"c)).ToArray()
            ElseIf st.StartsWith("!") Then
                header.Add(st)
            Else
                m = Regex.Match(st, "^<([^<>\s]+)>\s*:\s*(.+)$")
                If Not m.Success Then Throw New FormatException(fileName & ": cannot read """ & st & """.")
                rules.Add(New KeyValuePair(Of String, String)(m.Groups(1).Value, m.Groups(2).Value))
            End If
        Next
        If start Is Nothing Then Throw New FormatException(fileName & ": the !start rule is missing.")
        Dim names As List(Of String) = rules.Select(Function(r) r.Key).ToList()
        Dim index As Func(Of String, Integer) = Function(n)
                                                    Dim i As Integer = names.IndexOf(n)
                                                    If i < 0 Then Throw New FormatException(fileName & ": the rule <" & n & "> is not defined.")
                                                    Return i
                                                End Function
        Dim words As New SortedSet(Of String)(StringComparer.Ordinal)
        Dim output As New StringBuilder()
        output.Append("LCF1").Append(vbLf).Append("language=").Append(language).Append(vbLf)
        For Each h As String In header
            output.Append(h).Append(vbLf)
        Next
        output.Append("start=").Append(String.Join(" ", start.Select(Function(r) index(r)))).Append(vbLf)
        Dim compiled As New StringBuilder()
        For i As Integer = 0 To rules.Count - 1
            Dim alternatives As String() = rules(i).Value.Split("|"c).Select(Function(a) String.Join(" ",
                a.Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(t)
                                                                                    If t.StartsWith("<") AndAlso t.EndsWith(">") Then Return "@" & index(t.Trim("<"c, ">"c))
                                                                                    words.Add(t)
                                                                                    Return t
                                                                                End Function))).ToArray()
            compiled.Append("rule ").Append(i).Append(" ").Append(rules(i).Key).Append(": ").Append(String.Join(" | ", alternatives)).Append(vbLf)
        Next
        output.Append("words=").Append(String.Join(" ", words)).Append(vbLf).Append(compiled)
        Return Encoding.UTF8.GetBytes(output.ToString())
    End Function
End Module
