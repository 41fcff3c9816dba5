' List of DefaultElement items created empty by the constructor; RootXML holds one as its network
' section and serializes it with the rest.
Imports System.Xml.Serialization
Public Class networkElementCollection

    Private mitems As List(Of DefaultElement)
    Public Property Items() As List(Of DefaultElement)
        Get
            Return mitems
        End Get
        Set(ByVal value As List(Of DefaultElement))
            mitems = value
        End Set
    End Property

    Public Sub New()
        mitems = New List(Of DefaultElement)
    End Sub
End Class
