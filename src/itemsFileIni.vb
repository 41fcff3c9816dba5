''' <summary>
''' List of itemFileIni entries plus a Gruppo string; both constructors leave Items as an empty
''' list.
''' </summary>
Public Class itemsFileIni

    Private mGruppo As String
    Private mItems As List(Of itemFileIni)
    Public Property Items() As List(Of itemFileIni)
        Get
            Return mItems
        End Get
        Set(ByVal value As List(Of itemFileIni))
            mItems = value
        End Set
    End Property
    Public Property Gruppo() As String
        Get
            Return mGruppo
        End Get
        Set(ByVal value As String)
            mGruppo = value
        End Set
    End Property

    Public Sub New(ByVal gruppo As String)
        ' Chains to the parameterless constructor first so the list exists before Gruppo is set;
        ' the parameterless constructor leaves Gruppo as Nothing.
        Me.New()
        mGruppo = gruppo
    End Sub

    Public Sub New()
        mItems = New List(Of itemFileIni)
    End Sub


End Class
