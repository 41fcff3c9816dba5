''' <summary>
''' The remapping list, keyed by WordFrom compared without regard to case.
''' </summary>
Public Class Remapeles
    Private mItems As List(Of Remapele)

    Public Property Items() As List(Of Remapele)
        Get
            Return mItems
        End Get
        Set(ByVal value As List(Of Remapele))
            mItems = value
        End Set
    End Property

    Public Sub New()
        mItems = New List(Of Remapele)
    End Sub

    ''' <summary>
    ''' Removes only the first entry whose WordFrom matches. The loop is left straight after Remove,
    ''' so the enumerator never moves over the changed list. True when an entry was removed.
    ''' </summary>
    Public Function RemoveItem(ByVal Nome As String) As Boolean

        For Each elem As Remapele In mItems
            If elem.WordFrom.ToUpper = Nome.ToUpper Then
                mItems.Remove(elem)
                Return True
            End If
        Next
        Return False

    End Function

    Public Function getItem(ByVal Nome As String) As Remapele

        For Each elem As Remapele In mItems
            ' Nome must not be Nothing. An entry whose WordFrom is Nothing also makes ToUpper
            ' throw.
            If elem.WordFrom.ToUpper = Nome.ToUpper Then
                Return elem
            End If
        Next
        Return Nothing

    End Function

    Public Function getItem(ByVal index As Integer) As Remapele

        ' Any index outside 0 to Count - 1 gives Nothing.
        If index >= 0 And index < mItems.Count Then
            Return mItems.Item(index)
        End If
        Return Nothing

    End Function

    ''' <summary>
    ''' Always appends, so two entries can share a WordFrom, and the lookups see only the first one.
    ''' </summary>
    Public Function AggiungiItem(ByVal Name As String, ByVal WordFrom As String, ByVal WordTo As String, ByVal Value As String) As Remapele
        Dim mobj As New Remapele

        mobj.Name = Name
        mobj.WordFrom = WordFrom
        mobj.WordTo = WordTo
        mobj.Value = Value

        mItems.Add(mobj)
        Return mobj
    End Function


End Class
