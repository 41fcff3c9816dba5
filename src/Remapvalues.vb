''' <summary>
''' Groups status and delete icons, the IcoSpecKey picture box and WordFrom and WordTo text boxes
''' behind read/write properties, plus two Boolean flags named after the boxes.
''' </summary>
Public Class Remapvalues

    ''' <summary>
    ''' All controls are created with the object, so a getter returns Nothing only after a caller
    ''' assigns Nothing.
    ''' </summary>
    Private mIcoOk As New PictureBox
    Private mIcoWarn As New PictureBox
    ''' <summary>
    ''' There is no box matching Remapele.Value; only the from and to words have controls here.
    ''' </summary>
    Private mWordFrom As New TextBox
    Private mWordTo As New TextBox
    Private mIcoDel As New PictureBox
    Private mIcoSpecKey As New PictureBox

    Public Property IcoOk() As PictureBox
        Get
            Return mIcoOk
        End Get
        Set(ByVal value As PictureBox)
            mIcoOk = value
        End Set
    End Property

    Public Property IcoWarn() As PictureBox
        Get
            Return mIcoWarn
        End Get
        Set(ByVal value As PictureBox)
            mIcoWarn = value
        End Set
    End Property

    Public Property WordFrom() As TextBox
        Get
            Return mWordFrom
        End Get
        Set(ByVal value As TextBox)
            mWordFrom = value
        End Set
    End Property

    Public Property WordTo() As TextBox
        Get
            Return mWordTo
        End Get
        Set(ByVal value As TextBox)
            mWordTo = value
        End Set
    End Property

    Public Property IcoDel() As PictureBox
        Get
            Return mIcoDel
        End Get
        Set(ByVal value As PictureBox)
            mIcoDel = value
        End Set
    End Property

    Public Property IcoSpecKey() As PictureBox
        Get
            Return mIcoSpecKey
        End Get
        Set(ByVal value As PictureBox)
            mIcoSpecKey = value
        End Set
    End Property

    ''' <summary>
    ''' Both flags start False and change only through their setters; neither changes when the text
    ''' in its box changes.
    ''' </summary>
    Private mWordFromIsSaved As Boolean
    Public Property WordFromIsSaved() As Boolean
        Get
            Return mWordFromIsSaved
        End Get
        Set(ByVal value As Boolean)
            mWordFromIsSaved = value
        End Set
    End Property

    Private mWordToIsSaved As Boolean
    Public Property WordToIsSaved() As Boolean
        Get
            Return mWordToIsSaved
        End Get
        Set(ByVal value As Boolean)
            mWordToIsSaved = value
        End Set
    End Property


End Class
