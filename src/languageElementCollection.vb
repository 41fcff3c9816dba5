' List of DescriptionElement items, created empty by the constructor; RootXML holds one as its
' language section.
Imports System.Xml.Serialization
Public Class languageElementCollection

    Private mitems As List(Of DescriptionElement)
    Public Property Items() As List(Of DescriptionElement)
        Get
            Return mitems
        End Get
        Set(ByVal value As List(Of DescriptionElement))
            mitems = value
        End Set
    End Property

    Public Sub New()
        mitems = New List(Of DescriptionElement)
    End Sub
End Class
