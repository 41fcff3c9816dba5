''' <summary>
''' The training server's settings: its local port. Saved tells the caller whether the last showing
''' of the dialog saved a port.
''' </summary>
Public Class TrainSettings
    Inherits Form

    Private Shared mLocPort As Integer
    Public Shared Property LocPort() As Integer
        Get
            Return mLocPort
        End Get
        Set(ByVal value As Integer)
            mLocPort = value
        End Set
    End Property

    Private Shared mSaved As Boolean
    Public Shared Property Saved() As Boolean
        Get
            Return mSaved
        End Get
        Set(ByVal value As Boolean)
            mSaved = value
        End Set
    End Property

    Friend WithEvents TxtLocPort As New TextBox
    Friend WithEvents SaveBut As New VistaButtonTest.VistaButton
    Friend WithEvents CancelBut As New VistaButtonTest.VistaButton

    Public Sub New()
        Text = "Training server"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        BackColor = Color.LightSlateGray
        ClientSize = New Size(300, 110)
        Controls.Add(New Label With {.Text = "Local Port:", .Location = New Point(15, 20), .AutoSize = True, .ForeColor = Color.White})
        TxtLocPort.SetBounds(110, 17, 100, 23)
        Controls.Add(TxtLocPort)
        Bottoni.Stile(SaveBut, "Save", 90, 60, 35)
        Bottoni.Stile(CancelBut, "Cancel", 195, 60, 35)
        Controls.AddRange(New Control() {SaveBut, CancelBut})
    End Sub

    Private Sub TrainSettings_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Saved = False
        TxtLocPort.Text = If(LocPort = 0, "", LocPort.ToString)
    End Sub

    Private Sub Save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveBut.Click
        Dim porta As Integer
        If Not Integer.TryParse(TxtLocPort.Text, porta) OrElse porta < 1 OrElse porta > 65535 Then
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Local Port: the format is incorrect.")
            Exit Sub
        End If
        LocPort = porta
        Saved = True
        Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelBut.Click
        Close()
    End Sub
End Class
