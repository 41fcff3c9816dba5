''' <summary>
''' Plain pair of strings stored exactly as set; Liceles finds entries by Name and removes them by
''' Number, both ignoring case.
''' </summary>
Public Class Licele
    Private mName As String
    Private mNumber As String

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property

    Public Property Number() As String
        Get
            Return mNumber
        End Get
        Set(ByVal value As String)
            mNumber = value
        End Set
    End Property
End Class
