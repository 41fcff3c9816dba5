''' <summary>
''' Sends a message typed by the user to each device marked in its device list (FormIPDevMes),
''' wrapped in the project's start and stop tags so that the device speaks it.
''' </summary>
Public Class Messenger
    Inherits FormInvio

    Friend WithEvents MessageTxt As New TextBox
    Friend WithEvents SendBut As New VistaButtonTest.VistaButton

    Public Sub New()
        MyBase.New(TipoForm.Messenger)
        Dim etichetta As New Label With {.Text = "Message", .Location = New Point(447, 20), .AutoSize = True, .ForeColor = Color.White,
                                         .Font = New Font("Calibri", 11.25!, FontStyle.Bold)}
        MessageTxt.SetBounds(450, 42, 320, 110)
        MessageTxt.Multiline = True
        MessageTxt.Font = New Font("Calibri", 11.25!)
        Bottoni.Stile(SendBut, "Send", 450, 165, 40)
        Controls.AddRange(New Control() {etichetta, MessageTxt, SendBut})
        FineLayout()
    End Sub

    Private Sub SendBut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SendBut.Click
        If MessageTxt.Text.Trim = "" Then
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Write the message to send.")
            Exit Sub
        End If
        Invia(RibbonMenu.FormIPDevMes, Utility.TestoDaPronunciare(Configurazione.Instance, MessageTxt.Text))
    End Sub

    Private Sub SendBut_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles SendBut.KeyDown
        If e.KeyCode = Keys.Enter Then SendBut_Click(sender, e)
    End Sub
End Class
