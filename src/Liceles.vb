''' <summary>
''' Ordered Licele list with case-insensitive lookup by name, lookup by index, removal by number,
''' and appending.
''' </summary>
Public Class Liceles
    Private mItems As List(Of Licele)

    Public Property Items() As List(Of Licele)
        Get
            Return mItems
        End Get
        Set(ByVal value As List(Of Licele))
            mItems = value
        End Set
    End Property

    Public Sub New()
        mItems = New List(Of Licele)
    End Sub

    ''' <summary>
    ''' Compares upper-cased Number values, drops only the first match and leaves the loop at once,
    ''' so the enumerator never moves over the changed list.
    ''' </summary>
    Public Function RemoveItem(ByVal Number As String) As Boolean

        For Each elem As Licele In mItems
            If elem.Number.ToUpper = Number.ToUpper Then
                mItems.Remove(elem)
                Return False
            End If
        Next
        Return False

    End Function

    Public Function getItem(ByVal Nome As String) As Licele

        For Each elem As Licele In mItems
            If elem.Name.ToUpper = Nome.ToUpper Then
                Return elem
            End If
        Next
        Return Nothing

    End Function

    ''' <summary>
    ''' An index out of range gives Nothing instead of an exception: with three items, index 3 or -1
    ''' returns Nothing.
    ''' </summary>
    Public Function getItem(ByVal index As Integer) As Licele

        If index >= 0 And index < mItems.Count Then
            Return mItems.Item(index)
        End If
        Return Nothing

    End Function

    ''' <summary>
    ''' There is no duplicate check, so a second entry with the same name is added and the name
    ''' lookup keeps returning the earlier one.
    ''' </summary>
    Public Function AggiungiItem(ByVal Name As String, ByVal Number As String) As Licele
        Dim mobj As New Licele

        mobj.Name = Name
        mobj.Number = Number
        mItems.Add(mobj)
        Return mobj
    End Function

End Class
