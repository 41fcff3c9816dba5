''' <summary>
''' The interface server's settings: its protocol (1 TCP/IP, 2 HTTP, 3 RDP) and local port.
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
End Class
