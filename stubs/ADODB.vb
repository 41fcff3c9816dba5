' Stand-in for the ADODB library (the COM ActiveX Data Objects over the Access .mdb files), which
' can't be had here: Connection, Recordset and Command run the program's SQL unchanged
' ([bracketed] names, ? parameters) on SQLite files through Mono.Data.Sqlite. The Data Source of the
' connection string names the database file. Only the members vo-CE Tools calls.
Imports Mono.Data.Sqlite

Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
        adOpenForwardOnly = 0
        adOpenKeyset = 1
        adOpenDynamic = 2
        adOpenStatic = 3
    End Enum

    Public Enum DataTypeEnum
        adInteger = 3
        adVarWChar = 202
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Class Connection
        Private mConn As SqliteConnection

        Public Property ConnectionString As String = ""

        Friend ReadOnly Property Native As SqliteConnection
            Get
                Return mConn
            End Get
        End Property

        ''' <summary>The file named by "Data Source=" in the connection string.</summary>
        Friend Function DataSource() As String
            For Each part As String In ConnectionString.Split(";"c)
                Dim kv As String() = part.Split(New Char() {"="c}, 2)
                If kv.Length = 2 AndAlso kv(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Return kv(1).Trim().Trim(""""c).Replace("\"c, IO.Path.DirectorySeparatorChar)
                End If
            Next
            Throw New ArgumentException("The connection string names no Data Source.")
        End Function

        Public Sub Open()
            Dim file As String = DataSource()
            If Not IO.File.Exists(file) Then Throw New IO.FileNotFoundException("Database not found.", file)
            mConn = New SqliteConnection("Data Source=" & file & ";Version=3")
            mConn.Open()
        End Sub

        Public Sub Close()
            If mConn IsNot Nothing Then
                mConn.Close()
                mConn = Nothing
            End If
        End Sub
    End Class

    Public Class Field
        Private ReadOnly mValue As Object
        Public ReadOnly Name As String
        Friend Sub New(ByVal name As String, ByVal value As Object)
            Me.Name = name
            mValue = value
        End Sub
        Public ReadOnly Property Value As Object
            Get
                Return mValue
            End Get
        End Property
    End Class

    Public Class Fields
        Private ReadOnly mOwner As Recordset
        Friend Sub New(ByVal owner As Recordset)
            mOwner = owner
        End Sub
        Default Public ReadOnly Property Item(ByVal name As Object) As Field
            Get
                Return mOwner.FieldOf(name)
            End Get
        End Property
    End Class

    ''' <summary>The rows of a query, read at Open, walked with EOF and MoveNext.</summary>
    Public Class Recordset
        Private mColumns As New List(Of String)
        Private mRows As New List(Of Object())
        Private mPos As Integer

        Public Property ActiveConnection As Connection

        ''' <summary>
        ''' cursorType is ignored in this stub: every row is read into memory at Open, so the
        ''' recordset is a static snapshot whatever cursor is asked for, unlike ADO, which honours
        ''' the cursor type.
        ''' </summary>
        Public Sub Open(ByVal source As String, Optional ByVal activeConnection As Object = Nothing,
                        Optional ByVal cursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified)
            If activeConnection IsNot Nothing Then Me.ActiveConnection = CType(activeConnection, Connection)
            mColumns = New List(Of String)
            mRows = New List(Of Object())
            mPos = 0
            Using cmd As New SqliteCommand(source, Me.ActiveConnection.Native)
                Using reader As SqliteDataReader = cmd.ExecuteReader()
                    Fill(reader)
                End Using
            End Using
        End Sub

        Friend Sub Fill(ByVal reader As SqliteDataReader)
            For i As Integer = 0 To reader.FieldCount - 1
                mColumns.Add(reader.GetName(i))
            Next
            While reader.Read()
                Dim row(reader.FieldCount - 1) As Object
                reader.GetValues(row)
                mRows.Add(row)
            End While
        End Sub

        Public ReadOnly Property EOF As Boolean
            Get
                Return mPos >= mRows.Count
            End Get
        End Property

        Public Sub MoveNext()
            mPos += 1
        End Sub

        ''' <summary>
        ''' Close here only empties the rows, so a later field read fails with the EOF error,
        ''' whereas ADO refuses any use of a closed Recordset.
        ''' </summary>
        Public Sub Close()
            mRows.Clear()
            mPos = 0
        End Sub

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Me)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As Object) As Field
            Get
                Return FieldOf(name)
            End Get
        End Property

        Friend Function FieldOf(ByVal name As Object) As Field
            Dim index As Integer
            If TypeOf name Is String Then
                index = mColumns.FindIndex(Function(c) c.Equals(CStr(name), StringComparison.OrdinalIgnoreCase))
                If index < 0 Then Throw New IndexOutOfRangeException("Item cannot be found: " & CStr(name))
            Else
                index = CInt(name)
            End If
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            Return New Field(mColumns(index), mRows(mPos)(index))
        End Function
    End Class

    Public Class Parameter
        Public ReadOnly Name As String
        Public Property Value As Object
        Friend Sub New(ByVal name As String, ByVal value As Object)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class

    Public Class Parameters
        Private ReadOnly mItems As New List(Of Parameter)
        Public Sub Append(ByVal p As Parameter)
            mItems.Add(p)
        End Sub
        Default Public ReadOnly Property Item(ByVal index As Object) As Parameter
            Get
                ' An unknown name gives Nothing in this stub, unlike ADO, which raises an error.
                If TypeOf index Is String Then Return mItems.Find(Function(p) p.Name.Equals(CStr(index), StringComparison.OrdinalIgnoreCase))
                Return mItems(CInt(index))
            End Get
        End Property
        Friend ReadOnly Property All As List(Of Parameter)
            Get
                Return mItems
            End Get
        End Property
    End Class

    ''' <summary>A statement with ? placeholders, bound in the order its parameters were appended.</summary>
    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String = ""
        Public ReadOnly Property Parameters As New Parameters

        ''' <summary>
        ''' Type, direction and size are ignored in this stub, so the value alone decides how SQLite
        ''' binds it, where ADO types the parameter as declared.
        ''' </summary>
        Public Function CreateParameter(ByVal name As String, ByVal type As DataTypeEnum, ByVal direction As ParameterDirectionEnum,
                                        ByVal size As Integer, Optional ByVal value As Object = Nothing) As Parameter
            Return New Parameter(name, value)
        End Function

        ''' <summary>Runs the statement; a query's rows come back as a Recordset.</summary>
        Public Function Execute() As Recordset
            Using cmd As New SqliteCommand(CommandText, ActiveConnection.Native)
                For Each p As Parameter In Parameters.All
                    cmd.Parameters.Add(New SqliteParameter() With {.Value = If(p.Value, DBNull.Value)})
                Next
                Using reader As SqliteDataReader = cmd.ExecuteReader()
                    Dim rs As New Recordset With {.ActiveConnection = ActiveConnection}
                    rs.Fill(reader)
                    Return rs
                End Using
            End Using
        End Function
    End Class

End Namespace
