''' <summary>
''' The base of Messenger and StoreSoundSamples: sends a text to each device marked in a device list
''' through Socket, which reports back as this form's Observer, and lists what each device reports
''' in StatusBox.
''' </summary>
Public MustInherit Class FormInvio
    Inherits FormBase
    Implements Observer

    Friend WithEvents StatusBox As New ListBox
    Private ReadOnly mSockets As New List(Of Socket)
    Private ReadOnly mTipoForm As TipoForm

    Protected Sub New(ByVal tipo As TipoForm)
        mTipoForm = tipo
        SuspendLayout()
        FormBorderStyle = FormBorderStyle.None
        BackColor = Color.LightSlateGray
        ClientSize = New Size(793, 433)
        Dim etichetta As New Label With {.Text = "Status", .Location = New Point(447, 226), .AutoSize = True, .ForeColor = Color.White,
                                         .Font = New Font("Calibri", 11.25!, FontStyle.Bold)}
        StatusBox.SetBounds(450, 246, 320, 170)
        StatusBox.BackColor = Color.SlateGray
        StatusBox.ForeColor = Color.White
        Controls.Add(etichetta)
        Controls.Add(StatusBox)
    End Sub

    ''' <summary>Ends the layout the constructors began: the form scales with the font, as the
    ''' designer's forms beside it in the panel do.</summary>
    Protected Sub FineLayout()
        AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        AutoScaleMode = AutoScaleMode.Font
        ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Sends the data to each device marked in the list, on the device port of LogSettings. No
    ''' device marked and a malformed IP are reported.
    ''' </summary>
    Protected Sub Invia(ByVal dispositivi As IPDevices, ByVal dati As String)
        Dim marcati As Integer = 0
        For i As Integer = 0 To dispositivi.Table.Count - 1
            Dim mv As Mesvalues = CType(dispositivi.Table.Item(i), Mesvalues)
            If mv.IsChecked Then
                marcati += 1
                If Not LogAcquire.checkip(mv.Name.Text) Then
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Ip " & mv.Name.Text & " is not in the right format")
                Else
                    StatusBox.Items.Insert(0, "Waiting to connect with device " & mv.Name.Text & "...")
                    Dim presa As New Socket(mv.Name.Text, CInt(LogSettings.RemotePort), Me)
                    mSockets.Add(presa)
                    presa.Connect(Me, dati)
                End If
            End If
        Next
        If marcati = 0 Then
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "No device selected. Please select an IP Address")
        End If
    End Sub

    ''' <summary>Connected and disconnected, for this form's own sockets.</summary>
    Public Overloads Sub Update(ByVal sender As Object, ByVal e As EventArgs, ByVal Tipo As TipoDato) Implements Observer.Update
        If Not mSockets.Contains(sender) Then Exit Sub
        Dim presa As Socket = CType(sender, Socket)
        If Tipo = TipoDato.Connessione Then
            StatusBox.Items.Insert(0, "Device " & presa.RemoteHost & " connected")
        ElseIf Tipo = TipoDato.Disconnessione Then
            StatusBox.Items.Insert(0, "Device " & presa.RemoteHost & " disconnected")
            mSockets.Remove(presa)
        End If
    End Sub

    ''' <summary>Sent and error, for the sockets of this kind of form; a sent message ends its connection.</summary>
    Public Overloads Sub Update(ByVal sender As Object, ByVal e As EventArgs, ByVal Tipo As TipoDato, ByVal Form As TipoForm) Implements Observer.Update
        If Form <> mTipoForm OrElse Not mSockets.Contains(sender) Then Exit Sub
        Dim presa As Socket = CType(sender, Socket)
        If Tipo = TipoDato.DatiInviati Then
            StatusBox.Items.Insert(0, "Sent to device " & presa.RemoteHost)
            presa.Close()
            mSockets.Remove(presa)
        ElseIf Tipo = TipoDato.Errore Then
            StatusBox.Items.Insert(0, "Error connecting to the device " & presa.RemoteHost & ": " & CType(e, Winsock_Orcas.WinsockErrorReceivedEventArgs).Message)
            presa.Close()
            mSockets.Remove(presa)
        End If
    End Sub
End Class
