''' <summary>
''' The base of the servers' settings dialogs (SerSettings, TrainSettings): a local port box above
''' Save and Cancel. Save refuses a port that is not a number from 1 to 65535, and otherwise hands it
''' to Salva and closes.
''' </summary>
Public MustInherit Class DialogoPorta
    Inherits Form

    Friend WithEvents TxtLocPort As New TextBox
    Friend WithEvents SaveBut As New VistaButtonTest.VistaButton
    Friend WithEvents CancelBut As New VistaButtonTest.VistaButton

    Protected Sub New(ByVal titolo As String, ByVal yPorta As Integer)
        Text = titolo
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        BackColor = Color.LightSlateGray
        ClientSize = New Size(300, yPorta + 90)
        Controls.Add(New Label With {.Text = "Local Port:", .Location = New Point(15, yPorta + 3), .AutoSize = True, .ForeColor = Color.White})
        TxtLocPort.SetBounds(110, yPorta, 100, 23)
        Bottoni.Stile(SaveBut, "Save", 90, yPorta + 40, 35)
        Bottoni.Stile(CancelBut, "Cancel", 195, yPorta + 40, 35)
        Controls.AddRange(New Control() {TxtLocPort, SaveBut, CancelBut})
    End Sub

    ''' <summary>Keeps the settings of a valid port.</summary>
    Protected MustOverride Sub Salva(ByVal porta As Integer)

    ''' <summary>Whether the text is a port, a whole number from 1 to 65535, and which.</summary>
    Friend Shared Function PortaValida(ByVal testo As String, ByRef porta As Integer) As Boolean
        Return Integer.TryParse(testo, porta) AndAlso porta >= 1 AndAlso porta <= System.Net.IPEndPoint.MaxPort
    End Function

    Private Sub Save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveBut.Click
        Dim porta As Integer
        If Not PortaValida(TxtLocPort.Text, porta) Then
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Local Port: the format is incorrect.")
            Exit Sub
        End If
        Salva(porta)
        Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelBut.Click
        Close()
    End Sub
End Class
