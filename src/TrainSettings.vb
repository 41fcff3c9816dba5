''' <summary>
''' The training server's settings: its local port. Saved tells the caller whether the last showing
''' of the dialog saved a port.
''' </summary>
Public Class TrainSettings
    Inherits DialogoPorta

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

    Public Sub New()
        MyBase.New("Training server", 17)
    End Sub

    Private Sub TrainSettings_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Saved = False
        TxtLocPort.Text = If(LocPort = 0, "", LocPort.ToString)
    End Sub

    Protected Overrides Sub Salva(ByVal porta As Integer)
        LocPort = porta
        Saved = True
    End Sub
End Class
