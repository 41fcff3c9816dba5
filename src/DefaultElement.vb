' XML-serializable element with a name written as an attribute and a tooltip written as a child
' element.
Imports System.Xml.Serialization
Public Class DefaultElement
    ''' <summary>
    ''' These fields are untyped Object fields, and the properties convert them back with CStr.
    ''' </summary>
    Private mName
    Private mTooltip
    <XmlAttribute()> _
      Public Property name() As String
        Get
            Return CStr(mName)
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property

    <XmlElement()> _
    Public Property tooltip() As String
        Get
            Return CStr(mTooltip)
        End Get
        Set(ByVal value As String)
            mTooltip = value
        End Set
    End Property
End Class
