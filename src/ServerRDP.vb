''' <summary>
''' The interface server form shown on the Interface tab.
''' </summary>
Public Class ServerRDP
    Inherits FormBase

    Private mConfigurazione As Configurazione

    ''' <summary>Hands the form the project configuration, for its start and stop tags.</summary>
    Public Sub setINI(ByVal conf As Configurazione)
        mConfigurazione = conf
    End Sub
End Class
