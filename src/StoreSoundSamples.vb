''' <summary>
''' Sends to each device marked in its device list, through Socket, and shows what each reports.
''' </summary>
Public Class StoreSoundSamples
    Inherits FormBase
    Implements Observer

    Private Shared mFolder As String = ""
    ''' <summary>The folder the last sound sample was picked from.</summary>
    Public Shared Property Folder() As String
        Get
            Return mFolder
        End Get
        Set(ByVal value As String)
            mFolder = value
        End Set
    End Property

    Public Overloads Sub Update(ByVal sender As Object, ByVal e As EventArgs, ByVal Tipo As TipoDato) Implements Observer.Update
    End Sub

    Public Overloads Sub Update(ByVal sender As Object, ByVal e As EventArgs, ByVal Tipo As TipoDato, ByVal Form As TipoForm) Implements Observer.Update
    End Sub
End Class
