''' <summary>
''' The interface server's settings: its protocol (1 TCP/IP, 2 HTTP, 3 RDP) and local port. Saved
''' tells the caller whether the last showing of the dialog saved them.
''' </summary>
Public Class SerSettings
    Inherits Form

    Private Shared mProtocollo As Integer = 1
    Public Shared Property Protocollo() As Integer
        Get
            Return mProtocollo
        End Get
        Set(ByVal value As Integer)
            mProtocollo = value
        End Set
    End Property

    Private Shared mLocPort As Integer = 2323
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

    Friend WithEvents ProtocolCombo As New ComboBox
    Friend WithEvents TxtLocPort As New TextBox
    Friend WithEvents SaveBut As New VistaButtonTest.VistaButton
    Friend WithEvents CancelBut As New VistaButtonTest.VistaButton

    Public Sub New()
        Text = "Interface server"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        BackColor = Color.LightSlateGray
        ClientSize = New Size(300, 140)
        Controls.Add(New Label With {.Text = "Protocol:", .Location = New Point(15, 20), .AutoSize = True, .ForeColor = Color.White})
        ProtocolCombo.SetBounds(110, 17, 150, 23)
        ProtocolCombo.DropDownStyle = ComboBoxStyle.DropDownList
        ProtocolCombo.Items.AddRange(New Object() {"TCP/IP", "HTTP", "RDP"})
        Controls.Add(New Label With {.Text = "Local Port:", .Location = New Point(15, 55), .AutoSize = True, .ForeColor = Color.White})
        TxtLocPort.SetBounds(110, 52, 100, 23)
        Controls.AddRange(New Control() {ProtocolCombo, TxtLocPort})
        Bottoni.Stile(SaveBut, "Save", 90, 92, 35)
        Bottoni.Stile(CancelBut, "Cancel", 195, 92, 35)
        Controls.AddRange(New Control() {SaveBut, CancelBut})
    End Sub

    Private Sub SerSettings_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Saved = False
        ProtocolCombo.SelectedIndex = Protocollo - 1
        TxtLocPort.Text = LocPort.ToString
    End Sub

    Private Sub Save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveBut.Click
        Dim porta As Integer
        If Not Integer.TryParse(TxtLocPort.Text, porta) OrElse porta < 1 OrElse porta > 65535 Then
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Local Port: the format is incorrect.")
            Exit Sub
        End If
        Protocollo = ProtocolCombo.SelectedIndex + 1
        LocPort = porta
        Saved = True
        Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelBut.Click
        Close()
    End Sub
End Class
