''' <summary>
''' Holds status, check, select and download icons, name and description text boxes and a delete
''' icon, together with a check flag and a state. The controls are created with the object, while
''' IsChecked and Stato are plain values that change only through their setters.
''' </summary>
Public Class Mesvalues

#Region "property"

    Private mIcoOk As New PictureBox
    Private mIcoWarn As New PictureBox
    Private mName As New TextBox
    Private mDescription As New TextBox
    Private mIcoDel As New PictureBox

    ''' <summary>
    ''' The check, select and download icons are separate from the status icons above; nothing here
    ''' shows or hides them by state.
    ''' </summary>
    Private mIcoCheck As New PictureBox
    Private mIcoSelect As New PictureBox
    Private mIcoDownload As New PictureBox

    ''' <summary>
    ''' Starts False, the default for Boolean.
    ''' </summary>
    Private mIsChecked As Boolean

    ''' <summary>
    ''' Starts as InAttesa, because an enum field defaults to zero and InAttesa is the first member.
    ''' </summary>
    Private mStato As StatoTerminale


    ''' <summary>
    ''' The three states take implicit values 0, 1 and 2 in declaration order; inserting a member
    ''' shifts the values of those after it, which matters wherever the number is stored or
    ''' compared.
    ''' </summary>
    Public Enum StatoTerminale
        InAttesa
        InDownload
        InDisconnect
    End Enum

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

    Public Property Description() As TextBox
        Get
            Return mDescription
        End Get
        Set(ByVal value As TextBox)
            mDescription = value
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

    Public Property IcoCheck() As PictureBox
        Get
            Return mIcoCheck
        End Get
        Set(ByVal value As PictureBox)
            mIcoCheck = value
        End Set
    End Property

    Public Property IcoSelect() As PictureBox
        Get
            Return mIcoSelect
        End Get
        Set(ByVal value As PictureBox)
            mIcoSelect = value
        End Set
    End Property

    Public Property IcoDownload() As PictureBox
        Get
            Return mIcoDownload
        End Get
        Set(ByVal value As PictureBox)
            mIcoDownload = value
        End Set
    End Property

    Public Property IsChecked() As Boolean
        Get
            Return mIsChecked
        End Get
        Set(ByVal value As Boolean)
            mIsChecked = value
        End Set
    End Property

    Public Property Stato() As StatoTerminale
        Get
            Return mStato
        End Get
        Set(ByVal value As StatoTerminale)
            mStato = value
        End Set
    End Property
#End Region

End Class
