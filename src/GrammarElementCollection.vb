' Serializable list of DefaultElement items under the root name MainSetupElements; the constructor
' makes the list empty rather than Nothing.
Imports System.Xml.Serialization
<XmlRoot("MainSetupElements", Namespace:="", IsNullable:=False)> _
Public Class GrammarElementCollection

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
