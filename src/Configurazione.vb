''' <summary>
''' Holds one shared in-memory copy of an INI-style settings file as two lists of groups, one for
''' type "sistema" and one for every other type, and lets callers read, add and write back its
''' entries. Inizializza sets the folder and file name before calling Load, which needs both to
''' build the path. Load clears the chosen list and rebuilds it through AggiungiGruppo and
''' AggiungiItem, which raise the mToSave flag that Load lowers at the end. Lookups ignore case and
''' return the first match, and WriteINIFile writes only the "sistema" list.
''' </summary>
Public Class Configurazione


#Region "Parametri"
    ''' <summary>
    ''' Created on first access; with the constructor private, this is the only way to get an
    ''' instance, so every caller shares the same lists.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As Configurazione
        Get
            If mInstance Is Nothing Then
                mInstance = New Configurazione
            End If
            Return mInstance
        End Get
    End Property

    Private mNomeFile As String
    Private mInitialPath As String
	''' <summary>
	''' Raised by adds and ModificaItem, lowered by Load and Save.
	''' </summary>
	Private mToSave As Boolean
	''' <summary>
	''' Groups loaded with type "sistema"; WriteINIFile writes this list.
	''' </summary>
	Private mItems As List(Of itemsFileIni)
    ''' <summary>
    ''' Groups loaded with any other type, such as "originale"; EngineControlli reads it to decide
    ''' how an unchecked box is written.
    ''' </summary>
    Private mItemsOrig As List(Of itemsFileIni)
    Private Shared mInstance As Configurazione
	Public Property Items() As List(Of itemsFileIni)
		Set(ByVal value As List(Of itemsFileIni))
			mItems = value
		End Set
		Get
			Return mItems
		End Get
    End Property

    Public Property ItemsOrig() As List(Of itemsFileIni)
        Set(ByVal value As List(Of itemsFileIni))
            mItemsOrig = value
        End Set
        Get
            Return mItemsOrig
        End Get
    End Property

    Public Property NomeFile() As String
		Set(ByVal value As String)
            mNomeFile = value
		End Set
		Get
			Return mNomeFile
		End Get
	End Property

	Public Property InitialPath() As String
		Set(ByVal value As String)
            mInitialPath = value
		End Set
		Get
			Return mInitialPath
		End Get
	End Property

#End Region


	Private Sub New()
        mItems = New List(Of itemsFileIni)()
        mItemsOrig = New List(Of itemsFileIni)()
    End Sub 'New

#Region "Funzioni"

    Public Sub Inizializza(ByVal initialPath As String, ByVal nomeFile As String, ByVal type As String)

        mInitialPath = initialPath
        mNomeFile = nomeFile
        Load(type)

    End Sub

    Public Function Save() As Boolean
        mToSave = False
    End Function

    Public Function Load(ByVal type As String) As Boolean
        ' Only the list for the requested type is cleared, so loading one list leaves the other
        ' untouched.
        If type = "sistema" Then
            If Not mItems Is Nothing Then
                mItems.Clear()
            End If
        Else
            If Not mItemsOrig Is Nothing Then
                mItemsOrig.Clear()
            End If
        End If


        ' A bare drive such as "C:" gets a backslash, so Path.Combine yields "C:\x.ini" rather
        ' than the drive-relative "C:x.ini".
        If (mInitialPath.Length = 2) Then
            mInitialPath = (mInitialPath & "\")
        End If
        Dim fileConfig As String = IO.Path.Combine(mInitialPath, mNomeFile)

        Dim oCurrentGroup As itemsFileIni = Nothing
        Dim Line As String
        Dim Nome As String = ""
        Dim Valore As String = ""

        Dim r As System.IO.StreamReader = System.IO.File.OpenText(fileConfig)
            Try
                While r.Peek <> -1
                    Line = r.ReadLine
                    ' Zero-length lines are skipped, but a line of spaces has no "=" and becomes
                    ' an item with an empty name.
                    If Line.Length <> 0 Then 'not empty line
                        ' The header is kept untrimmed and with its brackets as the group name,
                        ' e.g. "[Main]"; a repeated header, in any case, reuses the existing
                        ' group, so its entries merge.
                        If Line.StartsWith("[") Then
                            oCurrentGroup = AggiungiGruppo(Line, type)
                        ElseIf Line.Contains("=") = False Then
                            ' A bare name gets an empty value and is written back later as
                            ' "Name=".
                            Nome = Trim(Line)
                            Valore = ""
                            ' Before any header, the name goes to a group as a name with a value does.
                            If oCurrentGroup Is Nothing Then oCurrentGroup = AggiungiGruppo(If(Nome.Contains("LICENCE"), "[LICENCE]", "[UNKNOWN]"), type)
                            AggiungiItem(oCurrentGroup, Nome, Valore, type)
                        Else
                            ' Split at the first "=": "Port = 80=x" gives Nome "Port" and Valore
                            ' "80=x" after trimming.
                            Dim pos As Integer = Line.IndexOf("=")
                            Nome = Line.Substring(0, pos)
                            Valore = Line.Substring(pos + 1, (Line.Length - pos - 1))
                            Nome = Trim(Nome)
                            Valore = Trim(Valore)
                            ' The group picked here keeps every following entry until a header
                            ' appears.
                            If oCurrentGroup Is Nothing Then
                                If Nome.Contains("LICENCE") Then
                                    oCurrentGroup = AggiungiGruppo("[LICENCE]", type)
                                Else
                                    oCurrentGroup = AggiungiGruppo("[UNKNOWN]", type)

                                End If
                            End If
                            ' A duplicate name is appended, not replaced, and lookups see only the
                            ' first.
                            AggiungiItem(oCurrentGroup, Nome, Valore, type)
                        End If
                    End If
                End While
            Catch ex As Exception
                ' A file that cannot be read to its end is not taken as loaded: the caller reports it.
                Throw
            Finally
                r.Close()
            End Try
            ' The adds above raised mToSave; a freshly loaded file does not count as changed.
            mToSave = False


    End Function

    ''' <summary>
    ''' Overwrites the file; StreamWriter with Encoding.UTF8 writes a byte order mark first.
    ''' </summary>
    Public Sub WriteINIFile(ByVal fileINI As String)
        Dim writer As New System.IO.StreamWriter(fileINI, False, System.Text.Encoding.UTF8)
        Dim first As Boolean = True
        Dim stringa As String
        Try
            For i As Integer = 0 To Configurazione.Instance.mItems.Count - 1

                ' Every group after the first is preceded by a blank line.
                If first = True Then
                    writer.WriteLine(Configurazione.Instance.mItems(i).Gruppo)
                    first = False
                Else
                    writer.WriteLine()
                    writer.WriteLine(Configurazione.Instance.mItems(i).Gruppo)
                End If

                For j As Integer = 0 To Configurazione.Instance.mItems(i).Items.Count - 1

                    ' Written with no spaces, so a loaded "Port = 80" comes back as "Port=80".
                    stringa = Configurazione.Instance.mItems(i).Items(j).Nome & "=" & _
                                Configurazione.Instance.mItems(i).Items(j).Valore

                    writer.WriteLine(stringa)

                Next

            Next
        Catch ex As Exception
            ' Errors are shown in a dialog and not rethrown; the writer is still closed below.
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error saving vo-CE.ini")
        Finally
            writer.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The loop returns straight after Remove, so the list is never enumerated after it changes.
    ''' </summary>
    Public Function RemoveItem(ByVal gruppo As String, ByVal Nome As String) As Boolean
        For Each sf As itemsFileIni In mItems
            If sf.Gruppo.ToUpper = gruppo.ToUpper Then
                For Each item As itemFileIni In sf.Items
                    If (item.Nome.ToUpper = Nome.ToUpper) Then
                        sf.Items.Remove(item)
                        Return False
                    End If
                Next
            End If
        Next
        Return False
    End Function

    Public Function AggiungiItem(ByVal gruppo As String, ByVal nome As String, ByVal valore As String, ByVal type As String) As itemFileIni
        Dim g As itemsFileIni = AggiungiGruppo(gruppo, type)
        Return AggiungiItem(g, nome, valore, type)
    End Function

    ''' <summary>
    ''' Appends without checking for an existing name and marks the configuration as changed.
    ''' </summary>
    Public Function AggiungiItem(ByVal gruppo As itemsFileIni, ByVal Nome As String, ByVal Valore As String, ByVal type As String) As itemFileIni
        Dim item As New itemFileIni
        item.Gruppo = gruppo.Gruppo
        item.Valore = Valore
        item.Nome = Nome
        gruppo.Items.Add(item)
        mToSave = True
        Return item
    End Function

	Public Function ModificaItem(ByVal Gruppo As String, ByVal Nome As String, ByVal Valore As String) As Boolean
		mToSave = True
	End Function

    ''' <summary>
    ''' Names compare ignoring case, so "[main]" returns an existing "[MAIN]"; only a new group
    ''' raises mToSave, and a Nothing list is recreated first.
    ''' </summary>
    Public Function AggiungiGruppo(ByVal gruppo As String, ByVal type As String) As itemsFileIni
        Dim oNewGruppo As itemsFileIni

        If type = "sistema" Then

            If mItems Is Nothing Then
                mItems = New List(Of itemsFileIni)
            End If
            For Each gr As itemsFileIni In mItems


                If (gr.Gruppo.ToUpper = gruppo.ToUpper) Then
                    Return gr
                End If
            Next
            mToSave = True
            oNewGruppo = New itemsFileIni(gruppo)
            mItems.Add(oNewGruppo)
            Return oNewGruppo
        Else

            If mItemsOrig Is Nothing Then
                mItemsOrig = New List(Of itemsFileIni)
            End If
            For Each gr As itemsFileIni In mItemsOrig


                If (gr.Gruppo.ToUpper = gruppo.ToUpper) Then
                    Return gr
                End If
            Next
            mToSave = True
            oNewGruppo = New itemsFileIni(gruppo)
            mItemsOrig.Add(oNewGruppo)
            Return oNewGruppo
        End If
    End Function

    ''' <summary>
    ''' Type "sistema" searches the system list and any other value the original list; first match
    ''' wins, else Nothing.
    ''' </summary>
    Public Function GetItem(ByVal gruppo As String, ByVal nome As String, ByVal type As String) As itemFileIni
        If type = "sistema" Then
            For Each sf As itemsFileIni In mItems
                If sf.Gruppo.ToUpper = gruppo.ToUpper Then

                    For Each item As itemFileIni In sf.Items
                        If item.Nome.ToUpper = nome.ToUpper Then
                            Return item
                        End If
                    Next
                End If
            Next
            Return Nothing
        Else
            For Each sf As itemsFileIni In mItemsOrig
                If sf.Gruppo.ToUpper = gruppo.ToUpper Then

                    For Each item As itemFileIni In sf.Items
                        If item.Nome.ToUpper = nome.ToUpper Then
                            Return item
                        End If
                    Next
                End If
            Next
            Return Nothing
        End If

    End Function

#End Region

#Region "Deprecated"

    Public Function GetGroup(ByVal gruppo As String) As itemsFileIni
        For Each sf As itemsFileIni In mItems
            If sf.Gruppo.ToUpper = gruppo.ToUpper Then
                Return sf
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Ignores groups and returns the first item with this name across all system groups, in list
    ''' order.
    ''' </summary>
    Public Function GetItem(ByVal nome As String) As itemFileIni
        For Each sf As itemsFileIni In mItems
            For Each item As itemFileIni In sf.Items
                If item.Nome.ToUpper = nome.ToUpper Then
                    Return item
                End If
            Next
        Next
        Return Nothing
    End Function

#End Region

End Class
