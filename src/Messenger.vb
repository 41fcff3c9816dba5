''' <summary>
''' Sends to each device marked in its device list, through Socket, and shows what each reports.
''' </summary>
Public Class Messenger
    Inherits FormBase
    Implements Observer

    Public Overloads Sub Update(ByVal sender As Object, ByVal e As EventArgs, ByVal Tipo As TipoDato) Implements Observer.Update
    End Sub

    Public Overloads Sub Update(ByVal sender As Object, ByVal e As EventArgs, ByVal Tipo As TipoDato, ByVal Form As TipoForm) Implements Observer.Update
    End Sub
End Class
