''' <summary>
''' The training server's settings: its local port.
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
    ''' <summary>True when the last showing of the dialog saved a port.</summary>
    Public Shared Property Saved() As Boolean
        Get
            Return mSaved
        End Get
        Set(ByVal value As Boolean)
            mSaved = value
        End Set
    End Property
End Class
