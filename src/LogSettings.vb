''' <summary>
''' Lets the user edit the local port, remote port and remote IP and keeps them in shared fields
''' that outlive any one form instance. On load it fills the text boxes from the shared ports and
''' from the recent-list entry "IPRemoto", clears Saved, and fades the form in from zero opacity.
''' Save checks each field, copies the values into the shared fields and that entry, serializes the
''' whole object, then starts the fade-out that closes the form. Cancel only starts the fade-out, so
''' Saved stays false.
''' </summary>
Public Class LogSettings

    ' Private member variables
    Private Shared mSaved = False
    ''' <summary>
    ''' These defaults hold until a successful save replaces them, and the new values last for the
    ''' rest of the process.
    ''' </summary>
    Private Shared mLocalPort As String = "24"
    Private Shared mRemotePort As String = "1236"
    Private Shared mRemoteIP As String = "192.168.1.2"

    Dim item As RecentElement = New RecentElement

    ' Public properties
    Public Shared Property Saved() As Boolean
        Get
            Return mSaved
        End Get
        Set(ByVal Value As Boolean)
            mSaved = Value
        End Set
    End Property

    Public Shared Property LocalPort() As String
        Get
            Return mLocalPort
        End Get
        Set(ByVal Value As String)
            mLocalPort = Value
        End Set
    End Property

    Public Shared Property RemotePort() As String
        Get
            Return mRemotePort
        End Get
        Set(ByVal Value As String)
            mRemotePort = Value
        End Set
    End Property

    Public Shared Property RemoteIP() As String
        Get
            Return mRemoteIP
        End Get
        Set(ByVal Value As String)
            mRemoteIP = Value
        End Set
    End Property

    Private Sub LogSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Saved = False
            TxtLocPort.Text = LocalPort
            TxtRemPort.Text = RemotePort
            ' The field is replaced with the stored entry, so that the write in Save_Click changes
            ' the data that gets serialized.
            item = RibbonMenu.dscobj.recent.GetItem("IPRemoto")
            ' The IP box comes from the stored entry, not from RemoteIP, so a saved address shows
            ' again after a restart while the ports fall back to their defaults.
            TxtRemIp.Text = item.folder.ToString
            Timer2.Enabled = True
            ' The form starts invisible, and Timer2 raises it in twenty steps of 0.05.
            Me.Opacity = 0
        Catch
        End Try
    End Sub

    Private Sub Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBut.Click
        Timer1.Enabled = True
    End Sub

    Private Sub Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBut.Click
        Dim porta As Integer
        Try
            If Not DialogoPorta.PortaValida(TxtLocPort.Text, porta) Then
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Local Port: the format is incorrect.")
                Exit Sub
            End If


            If Not DialogoPorta.PortaValida(TxtRemPort.Text, porta) Then
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Remote Port: the format is incorrect.")
                Exit Sub
            End If


            Dim reportIpAddress As String = TxtRemIp.Text
            Dim reportAddress As System.Net.IPAddress
            ' TryParse accepts both IPv4 and IPv6 text.
            If Not System.Net.IPAddress.TryParse(reportIpAddress, reportAddress) Then
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Remote IP: the format is incorrect.")
                Exit Sub
            End If

            ' Reached only when all three fields pass; any failed check above returns with the
            ' dialog still open, and so does a failure to store them, which the Catch reports.
            Saved = True
            'Salvo le impostazioni come Shared Variable: verranno utilizzate dai componenti utilizzati
            'per la gestione delle comunicazioni da e verso i PDA
            LocalPort = TxtLocPort.Text
            RemotePort = TxtRemPort.Text
            RemoteIP = TxtRemIp.Text
            ' Only the IP is written into the serialized entry; the ports stay in the shared
            ' fields alone.
            item.folder = RemoteIP

            ' A false result becomes an exception carrying the XML path, so the catch below shows
            ' the path in its error message.
            If Not SerializazionSupport.Serialize(RibbonMenu.dscobj) Then Throw New IO.IOException(RibbonMenu.PathXML)

            Timer1.Enabled = True
        Catch ex As Exception
            Saved = False
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error saving the settings. " & ex.Message)
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The fade-out ends any fade-in still running, which would hold the form up.
        Timer2.Enabled = False
        ' Each tick lowers opacity by 0.05, so the form closes after about twenty ticks from fully
        ' visible.
        Me.Opacity -= 0.05
        If Me.Opacity = 0 Then Me.Close()
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If Me.Opacity < 1 Then
            Me.Opacity += 0.05
        Else
            Timer2.Enabled = False
        End If
    End Sub


    Private Sub Cancel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CancelBut.KeyDown
        ' Enter on a focused button acts like a click, and the key arguments go through as the
        ' event arguments.
        If e.KeyCode = Keys.Enter Then Close_Click(sender, e)
    End Sub

    Private Sub Save_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SaveBut.KeyDown
        If e.KeyCode = Keys.Enter Then Save_Click(sender, e)
    End Sub
End Class
