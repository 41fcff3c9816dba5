Imports Winsock_Orcas

''' <summary>
''' The interface server over TCP/IP: it listens on SerSettings' local port for devices (and telnet
''' clients), keeps each client that connects, lists each line a client sends as a row of Servalues,
''' and sends the text the user types, wrapped in the project's start and stop tags, to every client.
''' </summary>
Public Class Server
    Inherits FormBase

    Protected mConfigurazione As Configurazione
    Friend WithEvents sockServer As New Winsock
    ''' <summary>The clients connected, one Winsock a connection, each with the part of a line it has sent so far.</summary>
    Friend ReadOnly Clienti As New Dictionary(Of Winsock, String)
    Friend ReadOnly StatusLbl As New Label
    Friend WithEvents SendTxt As New TextBox
    Friend WithEvents SendBut As New VistaButtonTest.VistaButton
    Friend ReadOnly pannello As New Panel
    Friend ReadOnly Righe As New List(Of Servalues)

    Public Sub New()
        SuspendLayout()
        FormBorderStyle = FormBorderStyle.None
        BackColor = Color.LightSlateGray
        ClientSize = New Size(793, 433)
        sockServer.LegacySupport = True
        StatusLbl.SetBounds(20, 15, 700, 22)
        StatusLbl.ForeColor = Color.White
        StatusLbl.Font = New Font("Calibri", 11.25!, FontStyle.Bold)
        StatusLbl.Text = "Stopped"
        pannello.SetBounds(20, 45, 750, 310)
        pannello.BackColor = Color.SlateGray
        pannello.BorderStyle = BorderStyle.FixedSingle
        pannello.AutoScroll = True
        SendTxt.SetBounds(20, 370, 600, 23)
        Bottoni.Stile(SendBut, "Send", 630, 362, 40)
        Controls.AddRange(New Control() {StatusLbl, pannello, SendTxt, SendBut})
        ' Scaled with the font as the designer's forms beside it in the panel are.
        AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        AutoScaleMode = AutoScaleMode.Font
        ResumeLayout(False)
    End Sub

    ''' <summary>Hands the form the project configuration, for its start and stop tags.</summary>
    Public Sub setINI(ByVal conf As Configurazione)
        mConfigurazione = conf
    End Sub

    Protected Overridable ReadOnly Property Nome() As String
        Get
            Return "TCP/IP"
        End Get
    End Property

    Public Overridable Sub Avvia()
        Try
            ChiudiClienti()
            sockServer.LocalPort = SerSettings.LocPort
            sockServer.Listen()
            StatusLbl.Text = Nome & " server listening on port " & SerSettings.LocPort
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Unable to start server. " & ex.Message)
        End Try
    End Sub

    Public Overridable Sub Ferma()
        ChiudiClienti()
        sockServer.Close()
        StatusLbl.Text = "Stopped"
    End Sub

    Private Sub ChiudiClienti()
        For Each cliente As Winsock In Clienti.Keys
            cliente.Dispose()
        Next
        Clienti.Clear()
    End Sub

    ''' <summary>The text wrapped in the start and stop tags of the configuration handed in.</summary>
    Protected Function TestoConTag(ByVal testo As String) As String
        If mConfigurazione Is Nothing OrElse mConfigurazione.GetItem("STARTSPEAK") Is Nothing Then
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Open a project: its vo-CE.ini gives the start and stop tags.")
            Return Nothing
        End If
        Return Utility.TestoDaPronunciare(mConfigurazione, testo)
    End Function

    ''' <summary>Lists a command received: its text, with the value (its codes) and info (its time) icons.</summary>
    Protected Sub AggiungiRiga(ByVal testo As String)
        Dim riga As New Servalues
        Dim y As Integer = 5 + 22 * Righe.Count
        riga.Command.SetBounds(60, y, 660, 20)
        riga.Command.UseMnemonic = False
        riga.Command.Text = testo
        riga.Command.ForeColor = Color.WhiteSmoke
        riga.IcoValue.SetBounds(10, y, 18, 18)
        riga.IcoInfo.SetBounds(32, y, 18, 18)
        Dim tt As New ToolTip()
        tt.SetToolTip(riga.IcoValue, String.Join(" ", testo.Select(Function(c) AscW(c).ToString("000"))))
        tt.SetToolTip(riga.IcoInfo, "Received at " & Now.ToString("HH:mm:ss"))
        pannello.Controls.AddRange(New Control() {riga.IcoValue, riga.IcoInfo, riga.Command})
        Righe.Add(riga)
        pannello.ScrollControlIntoView(riga.Command)
    End Sub

    Private Sub sockServer_ConnectionRequest(ByVal sender As Object, ByVal e As WinsockConnectionRequestEventArgs) Handles sockServer.ConnectionRequest
        Dim cliente As New Winsock With {.LegacySupport = True}
        AddHandler cliente.Connected, AddressOf Cliente_Connected
        AddHandler cliente.Disconnected, AddressOf Cliente_Disconnected
        AddHandler cliente.DataArrival, AddressOf Cliente_DataArrival
        Clienti.Add(cliente, "")
        cliente.Accept(e.Client)
    End Sub

    Private Sub Cliente_Connected(ByVal sender As Object, ByVal e As WinsockConnectedEventArgs)
        StatusLbl.Text = Nome & " server on port " & SerSettings.LocPort & ": device " & CType(sender, Winsock).RemoteHost & " connected"
    End Sub

    Private Sub Cliente_Disconnected(ByVal sender As Object, ByVal e As EventArgs)
        Clienti.Remove(CType(sender, Winsock))
        StatusLbl.Text = Nome & " server listening on port " & SerSettings.LocPort & If(Clienti.Count = 0, "", ": " & Clienti.Count & " connected")
    End Sub

    Private Sub Cliente_DataArrival(ByVal sender As Object, ByVal e As WinsockDataArrivalEventArgs)
        Dim cliente As Winsock = CType(sender, Winsock)
        For Each riga As String In Utility.RigheRicevute(Clienti(cliente), CType(cliente.Get(), Byte()))
            AggiungiRiga(riga)
        Next
    End Sub

    Protected Overridable Sub Invia(ByVal testo As String)
        If Clienti.Count = 0 Then
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "No device connected.")
            Exit Sub
        End If
        For Each cliente As Winsock In Clienti.Keys
            cliente.Send(testo & vbCrLf)
        Next
    End Sub

    Private Sub SendBut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SendBut.Click
        If SendTxt.Text = "" Then Exit Sub
        Dim testo As String = TestoConTag(SendTxt.Text)
        If testo IsNot Nothing Then Invia(testo)
    End Sub
End Class
