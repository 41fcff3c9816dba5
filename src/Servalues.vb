''' <summary>
''' Holds the controls for one command row: a label and two icons.
''' </summary>
Public Class Servalues

    ''' <summary>
    ''' Each field starts with its own new control, so a fresh Servalues already holds a label and
    ''' two picture boxes before any setter is called.
    ''' </summary>
    Private mCommand As New Label
    Private mIcoValue As New PictureBox
    Private mIcoInfo As New PictureBox

    Public Property Command() As Label
        Get
            Return mCommand
        End Get
        Set(ByVal value As Label)
            ' The setter only swaps the reference; nothing here disposes or detaches the control
            ' it replaces.
            mCommand = value
        End Set
    End Property

    Public Property IcoValue() As PictureBox
        Get
            Return mIcoValue
        End Get
        Set(ByVal value As PictureBox)
            mIcoValue = value
        End Set
    End Property

    Public Property IcoInfo() As PictureBox
        Get
            Return mIcoInfo
        End Get
        Set(ByVal value As PictureBox)
            mIcoInfo = value
        End Set
    End Property

End Class
