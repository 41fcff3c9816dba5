''' <summary>
''' The rule list, keyed by Nameregexp compared without regard to case.
''' </summary>
Public Class Regxeles
    Private mItems As List(Of Regxele)

    Public Property Items() As List(Of Regxele)
        Get
            Return mItems
        End Get
        Set(ByVal value As List(Of Regxele))
            mItems = value
        End Set
    End Property


    Public Sub New()
        mItems = New List(Of Regxele)
    End Sub

    ''' <summary>
    ''' Removes only the first rule whose Nameregexp matches. The loop is left straight after
    ''' Remove, so the enumerator never moves over the changed list. True when a rule was removed.
    ''' </summary>
    Public Function RemoveItem(ByVal Nome As String) As Boolean

        For Each elem As Regxele In mItems
            If elem.Nameregexp.ToUpper = Nome.ToUpper Then
                mItems.Remove(elem)
                Return True
            End If
        Next
        Return False

    End Function

    Public Function getItem(ByVal Nome As String) As Regxele

        For Each elem As Regxele In mItems
            ' Nome must not be Nothing. A rule whose Nameregexp is Nothing also makes ToUpper
            ' throw.
            If elem.Nameregexp.ToUpper = Nome.ToUpper Then
                Return elem
            End If
        Next
        Return Nothing

    End Function

    Public Function getItem(ByVal index As Integer) As Regxele

        ' Any index outside 0 to Count - 1 gives Nothing.
        If index >= 0 And index < mItems.Count Then
            Return mItems.Item(index)
        End If
        Return Nothing

    End Function

    ''' <summary>
    ''' Values go through the properties, so trimming applies. No duplicate check is made, and
    ''' getItem finds only the first of equal names.
    ''' </summary>
    Public Function AggiungiItem(ByVal Name As String, ByVal Nameregexp As String, ByVal Regrul As String, ByVal Regexp As String) As Regxele
        Dim mobj As New Regxele

        mobj.Name = Name
        mobj.Nameregexp = Nameregexp
        mobj.Regrul = Regrul
        mobj.Regexp = Regexp

        mItems.Add(mobj)
        Return mobj
    End Function

End Class
