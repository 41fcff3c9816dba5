''' <summary>
''' The profile management of the open project's training group.
''' </summary>
Public Class Manage
    Inherits FormBase

    Private Shared mBNFNamePath As String = ""
    ''' <summary>The full path of the group's grammar.</summary>
    Public Shared Property BNFNamePath() As String
        Get
            Return mBNFNamePath
        End Get
        Set(ByVal value As String)
            mBNFNamePath = value
        End Set
    End Property
End Class
