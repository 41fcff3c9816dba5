''' <summary>
''' Event data that carries only the client IP string given to the constructor; it can be read but
''' is never changed.
''' </summary>
Public Class ConnectedEventArgs
    Inherits EventArgs


    Private mClientIp As String
    Public ReadOnly Property ClientIP() As String
        Get
            Return mClientIp
        End Get
    End Property


    Public Sub New(ByVal clientIp As String)
        mClientIp = clientIp
    End Sub

End Class
