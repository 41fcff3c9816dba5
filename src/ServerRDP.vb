''' <summary>
''' The interface server for protocol 3. A Remote Desktop session is a host program and is not
''' rebuilt: the form shows what Server shows, on the same TCP channel, with the project's RDP
''' setting ([MAIN]|RDP).
''' </summary>
Public Class ServerRDP
    Inherits Server

    Protected Overrides ReadOnly Property Nome() As String
        Get
            Dim rdp As itemFileIni = If(mConfigurazione Is Nothing, Nothing, mConfigurazione.GetItem("[MAIN]", "RDP", "sistema"))
            Return "RDP (Remote Desktop " & If(rdp IsNot Nothing AndAlso rdp.Valore = "1", "on", "off") & ")"
        End Get
    End Property
End Class
