''' <summary>
''' An item of ComboIcon: its text and the index of its image in the combo's ImageList (-1 for
''' none).
''' </summary>
Public Class ComboBoxIconItem
    Private mText As String = ""
    Private mImageIndex As Integer = -1

    Public Sub New()
    End Sub

    Public Sub New(ByVal text As String, ByVal imageIndex As Integer)
        mText = text
        mImageIndex = imageIndex
    End Sub

    Public Property Text() As String
        Get
            Return mText
        End Get
        Set(ByVal value As String)
            mText = value
        End Set
    End Property

    Public Property ImageIndex() As Integer
        Get
            Return mImageIndex
        End Get
        Set(ByVal value As Integer)
            mImageIndex = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Return mText
    End Function
End Class
