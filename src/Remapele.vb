''' <summary>
''' Four-string entry stored exactly as set, with no trimming, unlike Regxele; Remapeles matches
''' entries on WordFrom ignoring case, so two words that differ only in case look alike there.
''' </summary>
Public Class Remapele
    Private mName As String
    Private mWordFrom As String
    Private mWordTo As String
    Private mValue As String

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property

    Public Property WordFrom() As String
        Get
            Return mWordFrom
        End Get
        Set(ByVal value As String)
            mWordFrom = value
        End Set
    End Property

    Public Property WordTo() As String
        Get
            Return mWordTo
        End Get
        Set(ByVal value As String)
            mWordTo = value
        End Set
    End Property

    ''' <summary>
    ''' Value is separate from WordTo; nothing here ties one to the other.
    ''' </summary>
    Public Property Value() As String
        Get
            Return mValue
        End Get
        Set(ByVal value As String)
            mValue = value
        End Set
    End Property


End Class
