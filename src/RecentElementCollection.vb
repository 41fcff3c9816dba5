' List of RecentElement items, created empty by the constructor, with a lookup by name.
Imports System.Xml.Serialization
Public Class RecentElementCollection

    Private mitems As List(Of RecentElement)
    Public Property Items() As List(Of RecentElement)
        Get
            Return mitems
        End Get
        Set(ByVal value As List(Of RecentElement))
            mitems = value
        End Set
    End Property

    Public Sub New()
        mitems = New List(Of RecentElement)
    End Sub

    ''' <summary>
    ''' Compares upper-cased names and returns the first match, or Nothing when none matches or the
    ''' list is empty.
    ''' </summary>
    Public Function GetItem(ByVal nome As String) As RecentElement

        For Each elem As RecentElement In mitems
            If elem.name.ToUpper = nome.ToUpper Then
                Return elem
            End If
        Next

        Return Nothing

    End Function

End Class
