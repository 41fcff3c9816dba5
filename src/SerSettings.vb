''' <summary>
''' The interface server's settings: its protocol (1 TCP/IP, 2 HTTP, 3 RDP) and local port. Saved
''' tells the caller whether the last showing of the dialog saved them.
''' </summary>
Public Class SerSettings
    Inherits DialogoPorta

    ''' <summary>
    ''' Shared, so the values outlive each dialog instance; 1 (TCP/IP) stays the protocol until a
    ''' save changes it.
    ''' </summary>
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

    ''' <summary>
    ''' Items are added in protocol order, so an item's index is its protocol number minus 1.
    ''' </summary>
    Friend WithEvents ProtocolCombo As New ComboBox

    Public Sub New()
        MyBase.New("Interface server", 52)
        Controls.Add(New Label With {.Text = "Protocol:", .Location = New Point(15, 20), .AutoSize = True, .ForeColor = Color.White})
        ProtocolCombo.SetBounds(110, 17, 150, 23)
        ProtocolCombo.DropDownStyle = ComboBoxStyle.DropDownList
        ProtocolCombo.Items.AddRange(New Object() {"TCP/IP", "HTTP", "RDP"})
        Controls.Add(ProtocolCombo)
    End Sub

    Private Sub SerSettings_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Cleared on every load, so closing the dialog without a save leaves Saved False.
        Saved = False
        ' Maps the protocol to its item, e.g. Protocollo 2 selects index 1, HTTP; a value outside
        ' 1 to 3 makes the SelectedIndex setter throw.
        ProtocolCombo.SelectedIndex = Protocollo - 1
        TxtLocPort.Text = LocPort.ToString
    End Sub

    Protected Overrides Sub Salva(ByVal porta As Integer)
        ' The reverse mapping: index 2 (RDP) stores protocol 3.
        Protocollo = ProtocolCombo.SelectedIndex + 1
        LocPort = porta
        Saved = True
    End Sub
End Class
