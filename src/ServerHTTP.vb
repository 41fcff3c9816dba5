''' <summary>
''' The interface server form over HTTP, shown on the Interface tab for protocol 2.
''' </summary>
Public Class ServerHTTP
    Inherits FormBase

    Private mConfigurazione As Configurazione

    Public Sub setINI(ByVal conf As Configurazione)
        mConfigurazione = conf
    End Sub

    ''' <summary>Stops the HTTP server.</summary>
    Public Sub StopHTTP()
    End Sub
End Class
