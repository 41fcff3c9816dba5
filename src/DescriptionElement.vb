Imports System.Xml.Serialization
''' <summary>
''' Like DefaultElement, with an extra description child element.
''' </summary>
Public Class DescriptionElement
    ''' <summary>
    ''' Declared without a type, so each of these fields is an Object, and the getters turn it back
    ''' into a String with CStr.
    ''' </summary>
    Private mName
    Private mTooltip
    Private mDescription
    ''' <summary>
    ''' The name is written as an XML attribute of the element, while tooltip and description are
    ''' written as child elements.
    ''' </summary>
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

    <XmlElement()> _
   Public Property description() As String
        Get
            Return CStr(mDescription)
        End Get
        Set(ByVal value As String)
            mDescription = value
        End Set
    End Property
End Class
