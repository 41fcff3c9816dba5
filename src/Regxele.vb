''' <summary>
''' Entry of four strings: Name, Nameregexp and Regexp are trimmed when set, while Regrul is stored
''' as given, so " a " becomes "a" in the first three but not in Regrul.
''' </summary>
Public Class Regxele

    Private mName As String
    Private mNameregexp As String
    Private mRegexp As String
    Private mRegrul As String


    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            ' Trim is called on the value, so these three setters need a string that is not
            ' Nothing.
            mName = value.Trim
        End Set
    End Property

    Public Property Nameregexp() As String
        Get
            Return mNameregexp
        End Get
        Set(ByVal value As String)
            mNameregexp = value.Trim
        End Set
    End Property

    Public Property Regexp() As String
        Get
            Return mRegexp
        End Get
        Set(ByVal value As String)
            mRegexp = value.Trim
        End Set
    End Property

    Public Property Regrul() As String
        Get
            Return mRegrul
        End Get
        Set(ByVal value As String)
            mRegrul = value
        End Set
    End Property
End Class
