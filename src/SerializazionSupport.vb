' Saves and loads the whole RootXML with XmlSerializer at the path in RibbonMenu.PathXML. Both
' methods swallow exceptions: Serialize reports failure as False and Deserialize as Nothing, which
' Deserialize also returns when the file does not exist.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports System.Windows.Forms
Public Class SerializazionSupport

    ''' <summary>
    ''' result stays False unless Serialize completes; Finally closes the writer on every path, and
    ''' the repeated Close has no effect.
    ''' </summary>
    Public Shared Function Serialize(ByVal Item As RootXML) As Boolean
        Dim result As Boolean
        Dim xmlFilePath As String = RibbonMenu.PathXML

        Dim writer As TextWriter = Nothing
        Try
            Dim Serializer As New XmlSerializer(GetType(RootXML))
            writer = New StreamWriter(xmlFilePath)
            Serializer.Serialize(writer, Item)
            writer.Close()
            result = True
        Catch ex As Exception
        Finally

            If writer IsNot Nothing Then
                writer.Close()
            End If

        End Try
        Return result
    End Function

    Public Shared Function Deserialize() As RootXML
        Dim xmlFilePath As String = RibbonMenu.PathXML


        If Not File.Exists(xmlFilePath) Then
            Return Nothing
        End If

        Dim reader As TextReader = Nothing
        Dim result As RootXML = Nothing
        Try
            Dim Serializer As New XmlSerializer(GetType(RootXML))
            reader = New StreamReader(xmlFilePath)
            ' DTDs are prohibited and no resolver is set, so a file with a DTD fails to load and
            ' returns Nothing, and external references are not fetched.
            Dim settings As New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Prohibit, .XmlResolver = Nothing}
            result = CType(Serializer.Deserialize(XmlReader.Create(reader, settings)), RootXML)
            reader.Close()
        Catch ex As Exception
            Return Nothing
        Finally
            If reader IsNot Nothing Then
                reader.Close()
            End If
        End Try
        Return result
    End Function

End Class
