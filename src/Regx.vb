''' <summary>
''' The form of the project's [REGEX] group: one row of Regxvalues per rule.
''' </summary>
Public Class Regx
    Inherits FormBase

    ''' <summary>The names of the rows typed but not confirmed.</summary>
    Public Function CheckSaved() As ArrayList
        Return New ArrayList
    End Function
End Class
