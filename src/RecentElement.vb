' XML-serializable pair of a name, written as an attribute, and a folder, written as a child
' element; both are kept in untyped fields and read back through CStr.
Imports System.Xml.Serialization
Public Class RecentElement
    Private mName
    Private mFolder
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
    Public Property folder() As String
        Get
            Return CStr(mFolder)
        End Get
        Set(ByVal value As String)
            mFolder = value
        End Set
    End Property
End Class
