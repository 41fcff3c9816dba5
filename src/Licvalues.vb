''' <summary>
''' Groups two status icons, name and number text boxes and a delete icon behind read/write
''' properties.
''' </summary>
Public Class Licvalues

    ''' <summary>
    ''' Each control is created with the object, so no property is Nothing until a caller assigns
    ''' Nothing.
    ''' </summary>
    Private mIcoOk As New PictureBox
    Private mIcoWarn As New PictureBox
    ''' <summary>
    ''' The name and number boxes only hold text; nothing here copies it into a Licele or checks it.
    ''' </summary>
    Private mName As New TextBox
    Private mNumber As New TextBox
    Private mIcoDel As New PictureBox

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

    Public Property Name() As TextBox
        Get
            Return mName
        End Get
        Set(ByVal value As TextBox)
            mName = value
        End Set
    End Property

    Public Property Number() As TextBox
        Get
            Return mNumber
        End Get
        Set(ByVal value As TextBox)
            mNumber = value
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

End Class
