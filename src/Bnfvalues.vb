''' <summary>
''' Groups one label, one text box and four picture boxes under read/write properties so they can be
''' passed around as one unit.
''' </summary>
Public Class Bnfvalues

    ''' <summary>
    ''' Every field starts as a new control, so each getter returns an object even when its setter
    ''' is never called; a setter swaps in the caller's control rather than changing the existing
    ''' one.
    ''' </summary>
    Private mFile As New Label
    Private mFilePath As New TextBox

    ''' <summary>
    ''' The four icons are independent; nothing here links one to another or to the text box.
    ''' </summary>
    Private mIcoComp As New PictureBox
    Private mIcoEdit As New PictureBox
    Private mIcoDel As New PictureBox
    Private mIcoSaveAs As New PictureBox

    Public Property File() As Label
        Get
            Return mFile
        End Get
        Set(ByVal value As Label)
            mFile = value
        End Set
    End Property

    Public Property FilePath() As TextBox
        Get
            Return mFilePath
        End Get
        Set(ByVal value As TextBox)
            mFilePath = value
        End Set
    End Property

    Public Property IcoComp() As PictureBox
        Get
            Return mIcoComp
        End Get
        Set(ByVal value As PictureBox)
            mIcoComp = value
        End Set
    End Property

    Public Property IcoEdit() As PictureBox
        Get
            Return mIcoEdit
        End Get
        Set(ByVal value As PictureBox)
            mIcoEdit = value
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

    Public Property IcoSaveAs() As PictureBox
        Get
            Return mIcoSaveAs
        End Get
        Set(ByVal value As PictureBox)
            mIcoSaveAs = value
        End Set
    End Property

End Class
