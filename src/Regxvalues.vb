''' <summary>
''' Groups status, delete and modify icons and three text boxes behind read/write properties, plus
''' three Boolean flags named after the boxes.
''' </summary>
Public Class Regxvalues

    ''' <summary>
    ''' Each control is created with the object, so every getter returns a control until a caller
    ''' assigns another.
    ''' </summary>
    Private mIcoOk As New PictureBox
    Private mIcoWarn As New PictureBox
    ''' <summary>
    ''' The text boxes only hold text; nothing in this class reads or validates it.
    ''' </summary>
    Private mNameregx As New TextBox
    Private mRegrul As New TextBox
    Private mRegx As New TextBox
    Private mIcoDel As New PictureBox
    ''' <summary>
    ''' The modify icon is a plain picture box like the delete icon, and no handlers are attached
    ''' here.
    ''' </summary>
    Private mIcoMod As New PictureBox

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

    Public Property Nameregx() As TextBox
        Get
            Return mNameregx
        End Get
        Set(ByVal value As TextBox)
            mNameregx = value
        End Set
    End Property

    Public Property Regrul() As TextBox
        Get
            Return mRegrul
        End Get
        Set(ByVal value As TextBox)
            mRegrul = value
        End Set
    End Property

    Public Property Regx() As TextBox
        Get
            Return mRegx
        End Get
        Set(ByVal value As TextBox)
            mRegx = value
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

    Public Property IcoMod() As PictureBox
        Get
            Return mIcoMod
        End Get
        Set(ByVal value As PictureBox)
            mIcoMod = value
        End Set
    End Property

    ''' <summary>
    ''' The three flags start False, the Boolean default, and are independent: setting one leaves
    ''' the other flags and the text boxes unchanged.
    ''' </summary>
    Private mNameIsSaved As Boolean
    Public Property NameIsSaved() As Boolean
        Get
            Return mNameIsSaved
        End Get
        Set(ByVal value As Boolean)
            mNameIsSaved = value
        End Set
    End Property

    Private mRegrulIsSaved As Boolean
    Public Property RegrulIsSaved() As Boolean
        Get
            Return mRegrulIsSaved
        End Get
        Set(ByVal value As Boolean)
            mRegrulIsSaved = value
        End Set
    End Property

    Private mRegxIsSaved As Boolean
    Public Property RegxIsSaved() As Boolean
        Get
            Return mRegxIsSaved
        End Get
        Set(ByVal value As Boolean)
            mRegxIsSaved = value
        End Set
    End Property

End Class
