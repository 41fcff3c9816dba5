''' <summary>
''' Three-string entry: Gruppo and Nome are trimmed when set while Valore keeps surrounding spaces,
''' so " a " is stored as "a" only in the first two.
''' </summary>
Public Class itemFileIni

    Private mGruppo As String
    Private mNome As String
    Private mValore As String

    Public Property Gruppo() As String
        Get
            Return mGruppo
        End Get
        Set(ByVal value As String)
            ' Trim runs on the value, so Gruppo and Nome need a string that is not Nothing.
            mGruppo = value.Trim
        End Set
    End Property

    Public Property Nome() As String
        Get
            Return mNome
        End Get
        Set(ByVal value As String)
            mNome = value.Trim
        End Set
    End Property

    Public Property Valore() As String
        Get
            Return mValore
        End Get
        Set(ByVal value As String)
            mValore = value
        End Set
    End Property

End Class
