Imports System.IO
Imports ADODB

''' <summary>
''' The profile management of the open project's training group, in vo-CEdb.mdb: the group (its
''' GROUPID is the project folder's name) with its grammar and iterations, the words to train
''' (chosen among the words of that grammar), the users of the group with their profile, and a
''' user's training history. These are what the training listener (Listener) reads.
''' </summary>
Public Class Manage
    Inherits FormBase

    ''' <summary>
    ''' Shared, so the value outlives the form. init clears it, and each grammar chosen in
    ''' GrammarCombo sets it to that file's path in the project folder.
    ''' </summary>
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

    ''' <summary>
    ''' Shared. init sets it from the group's row in [GROUP], then each grammar chosen in the combo
    ''' overwrites it. SaveGroupBut refuses to save while it is empty.
    ''' </summary>
    Private Shared mBNFname As String = ""
    ''' <summary>The name of the group's grammar, as [GROUP] stores it.</summary>
    Public Shared Property BNFname() As String
        Get
            Return mBNFname
        End Get
        Set(ByVal value As String)
            mBNFname = value
        End Set
    End Property

    ''' <summary>
    ''' ApriCN creates a new connection at the start of each operation, and the operation closes it
    ''' at its end.
    ''' </summary>
    Private CN As ADODB.Connection
    ''' <summary>
    ''' The GROUPID of the open project, set by init. Every query of this form is keyed on it.
    ''' </summary>
    Private gruppo As String = ""

    Friend WithEvents GrammarCombo As New ComboBox
    Friend WithEvents IterationsTxt As New TextBox
    Friend WithEvents WordsList As New CheckedListBox
    Friend WithEvents SaveGroupBut As New VistaButtonTest.VistaButton
    Friend WithEvents UsersList As New ListBox
    Friend WithEvents UserTxt As New TextBox
    Friend WithEvents ProfileTxt As New TextBox
    Friend WithEvents AddUserBut As New VistaButtonTest.VistaButton
    Friend WithEvents DelUserBut As New VistaButtonTest.VistaButton
    Friend WithEvents HistoryList As New ListBox
    Private ReadOnly GroupLbl As New Label

    Public Sub New()
        SuspendLayout()
        FormBorderStyle = FormBorderStyle.None
        BackColor = Color.LightSlateGray
        ClientSize = New Size(793, 433)
        Etichetta("Group", 20, 15)
        GroupLbl.SetBounds(110, 15, 250, 20)
        GroupLbl.ForeColor = Color.White
        GroupLbl.Font = New Font("Calibri", 11.25!, FontStyle.Bold)
        Etichetta("Grammar", 20, 45)
        GrammarCombo.SetBounds(110, 42, 250, 23)
        GrammarCombo.DropDownStyle = ComboBoxStyle.DropDownList
        Etichetta("Iterations", 20, 75)
        IterationsTxt.SetBounds(110, 72, 60, 23)
        Etichetta("Words to train", 20, 105)
        WordsList.SetBounds(20, 125, 340, 230)
        WordsList.CheckOnClick = True
        Bottone(SaveGroupBut, "Save group", 20, 365)
        Etichetta("Users", 400, 15)
        UsersList.SetBounds(400, 35, 370, 120)
        Etichetta("User", 400, 165)
        UserTxt.SetBounds(460, 162, 120, 23)
        Etichetta("Profile", 590, 165)
        ProfileTxt.SetBounds(650, 162, 120, 23)
        Bottone(AddUserBut, "Add user", 400, 195)
        Bottone(DelUserBut, "Delete user", 510, 195)
        Etichetta("Training history", 400, 245)
        HistoryList.SetBounds(400, 265, 370, 150)
        ' The labels and buttons were already added by Etichetta and Bottone; these are the
        ' remaining controls.
        Controls.AddRange(New Control() {GroupLbl, GrammarCombo, IterationsTxt, WordsList, UsersList, UserTxt, ProfileTxt, HistoryList})
        ' Scaled with the font as the designer's forms beside it in the panel are.
        AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        AutoScaleMode = AutoScaleMode.Font
        ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Adds a white Calibri label sized to its text.
    ''' </summary>
    Private Sub Etichetta(ByVal testo As String, ByVal x As Integer, ByVal y As Integer)
        Controls.Add(New Label With {.Text = testo, .Location = New Point(x, y), .AutoSize = True, .ForeColor = Color.White,
                                     .Font = New Font("Calibri", 11.25!)})
    End Sub

    ''' <summary>
    ''' Bottoni.Stile makes the button 98 wide; here the height is 40.
    ''' </summary>
    Private Sub Bottone(ByVal b As VistaButtonTest.VistaButton, ByVal testo As String, ByVal x As Integer, ByVal y As Integer)
        Bottoni.Stile(b, testo, x, y, 40)
        Controls.Add(b)
    End Sub

#Region "Database"
    Private Sub ApriCN()
        CN = New ADODB.Connection
        CN.ConnectionString = RibbonMenu.ConnVoCEdb
        CN.Open()
    End Sub

    ''' <summary>Runs a statement whose ? placeholders take the values, in order.</summary>
    Private Function Esegui(ByVal sql As String, ByVal ParamArray valori() As Object) As Recordset
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = CN
        cmd.CommandText = sql
        For i As Integer = 0 To valori.Length - 1
            ' Each value is bound as a wide-text input parameter of up to 255 characters, numbers
            ' included, so the database converts it to the column's type. The names p0, p1 are
            ' only labels; the values fill the ? marks in order.
            cmd.Parameters.Append(cmd.CreateParameter("p" & i, DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, valori(i)))
        Next
        ' For INSERT, UPDATE and DELETE the returned recordset is ignored by the callers.
        Return cmd.Execute()
    End Function
#End Region

    ''' <summary>Loads the project's group: its grammars, iterations, words and users.</summary>
    Public Overrides Sub init()
        Try
            ' GetFileName of the project directory gives its last folder name, e.g. ...\Alpha
            ' gives Alpha. That name is the group's GROUPID.
            gruppo = Path.GetFileName(UtilityRibbonMenu.Directory)
            GroupLbl.Text = gruppo
            GrammarCombo.Items.Clear()
            ' Lists only the .bnf files directly in the project folder, by file name.
            For Each f As String In Directory.GetFiles(UtilityRibbonMenu.Directory, "*.bnf")
                GrammarCombo.Items.Add(Path.GetFileName(f))
            Next
            ' Cleared before the read, so a group with no row in [GROUP] shows empty values.
            IterationsTxt.Text = ""
            BNFname = ""
            BNFNamePath = ""
            ApriCN()
            Dim rs As Recordset = Esegui("SELECT Iterations, BNFname FROM [GROUP] WHERE GROUPID = ?", gruppo)
            If Not rs.EOF Then
                IterationsTxt.Text = rs.Fields("Iterations").Value.ToString
                BNFname = rs.Fields("BNFname").Value.ToString
            End If
            Dim scelte As New List(Of String)
            rs = Esegui("SELECT WORD FROM GROUPWORD WHERE GROUPID = ?", gruppo)
            While Not rs.EOF
                scelte.Add(rs.Fields("WORD").Value.ToString)
                rs.MoveNext()
            End While
            ' Closed before the grammar is selected; CaricaUtenti and the later handlers open
            ' their own connection.
            CN.Close()
            ' Selects the stored grammar if its file is still in the folder, otherwise the first
            ' file. The selection change runs GrammarCombo_SelectedIndexChanged, which refills
            ' WordsList and sets BNFname and BNFNamePath from the selected file.
            If GrammarCombo.Items.Contains(BNFname) Then
                GrammarCombo.SelectedItem = BNFname
            ElseIf GrammarCombo.Items.Count > 0 Then
                ' With no .bnf file in the folder, nothing is selected.
                GrammarCombo.SelectedIndex = 0
            End If
            ' Runs on the list just filled from the grammar, so stored words the grammar no longer
            ' has are not shown. Matching is exact and case-sensitive.
            For i As Integer = 0 To WordsList.Items.Count - 1
                WordsList.SetItemChecked(i, scelte.Contains(WordsList.Items(i).ToString))
            Next
            CaricaUtenti()
        Catch ex As Exception
            ' A failure at any step skips the rest of the loading and shows this single message.
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error loading data from the training database.")
        End Try
    End Sub

    ''' <summary>The words of the chosen grammar: every word of its rules, in order, once.</summary>
    Private Sub GrammarCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles GrammarCombo.SelectedIndexChanged
        ' Cleared first, so checks made by hand are lost when the grammar changes. init re-applies
        ' the stored checks after it selects a grammar.
        WordsList.Items.Clear()
        If GrammarCombo.SelectedItem Is Nothing Then Exit Sub
        BNFname = GrammarCombo.SelectedItem.ToString
        BNFNamePath = Path.Combine(UtilityRibbonMenu.Directory, BNFname)
        ' A rule line starts with < after optional spaces and has a colon after its first
        ' character. Its text after the first colon is split on spaces, |, ; and tabs, and tokens
        ' starting with < are dropped. E.g. "<cmd>: open | close <obj>;" gives open and close.
        For Each riga As String In File.ReadAllLines(BNFNamePath)
            Dim corpo As Integer = riga.IndexOf(":")
            If riga.TrimStart.StartsWith("<") AndAlso corpo > 0 Then
                For Each parola As String In riga.Substring(corpo + 1).Split(New Char() {" "c, "|"c, ";"c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                    ' Items.Contains compares case-sensitively, so "Open" and "open" are both
                    ' listed.
                    If Not parola.StartsWith("<") AndAlso Not WordsList.Items.Contains(parola) Then WordsList.Items.Add(parola)
                Next
            End If
        Next
    End Sub

    ''' <summary>Writes the group with its grammar, iterations and the words checked.</summary>
    Private Sub SaveGroupBut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveGroupBut.Click
        If BNFname = "" Then
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Choose the grammar of the group.")
            Exit Sub
        End If
        ' Decimal values pass these checks, and CInt below rounds them to a whole number.
        If Not IsNumeric(IterationsTxt.Text) OrElse Val(IterationsTxt.Text) < 1 Then
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Iterations: insert a number greater than 0.")
            Exit Sub
        End If
        If WordsList.CheckedItems.Count = 0 Then
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Choose the words to train.")
            Exit Sub
        End If
        Try
            ApriCN()
            Dim iterazioni As Integer = CInt(IterationsTxt.Text)
            ' Inserts a row when the group has none yet, otherwise updates it. A new row gets
            ' empty BNFtrain and LCFtrain, and an update leaves those two columns as they are.
            If Esegui("SELECT GROUPID FROM [GROUP] WHERE GROUPID = ?", gruppo).EOF Then
                Esegui("INSERT INTO [GROUP] (GROUPID, Iterations, BNFname, BNFtrain, LCFtrain) VALUES (?, ?, ?, '', '')", gruppo, iterazioni, BNFname)
            Else
                Esegui("UPDATE [GROUP] SET Iterations = ?, BNFname = ? WHERE GROUPID = ?", iterazioni, BNFname, gruppo)
            End If
            ' The group's word set is replaced whole: all its rows are deleted, then each checked
            ' word is inserted again.
            Esegui("DELETE FROM GROUPWORD WHERE GROUPID = ?", gruppo)
            For Each parola As Object In WordsList.CheckedItems
                Esegui("INSERT INTO GROUPWORD (GROUPID, WORD) VALUES (?, ?)", gruppo, parola.ToString)
            Next
            CN.Close()
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Information, NorderenMsgBox.Stile.OnlyOk, "Group " & gruppo & " saved.")
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error saving the group. " & ex.Message)
        End Try
    End Sub

    Private Sub CaricaUtenti()
        UsersList.Items.Clear()
        HistoryList.Items.Clear()
        ApriCN()
        Dim rs As Recordset = Esegui("SELECT USERID, PROFILE FROM [USER] WHERE GROUPID = ?", gruppo)
        While Not rs.EOF
            ' Each entry reads "USERID - PROFILE". UtenteScelto takes the user back from the text
            ' before the first " - ".
            UsersList.Items.Add(rs.Fields("USERID").Value.ToString & " - " & rs.Fields("PROFILE").Value.ToString)
            rs.MoveNext()
        End While
        CN.Close()
    End Sub

    ''' <summary>
    ''' Returns an empty string when no user is selected, which callers treat as no choice. E.g. "u7
    ''' - base" gives "u7".
    ''' </summary>
    Private Function UtenteScelto() As String
        If UsersList.SelectedItem Is Nothing Then Return ""
        Dim voce As String = UsersList.SelectedItem.ToString
        Return voce.Substring(0, voce.IndexOf(" - "))
    End Function

    ''' <summary>Adds a user to the group with its profile; a user already known is refused.</summary>
    Private Sub AddUserBut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddUserBut.Click
        Dim utente As String = UserTxt.Text.Trim
        If utente = "" OrElse ProfileTxt.Text.Trim = "" Then
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Insert the user and the profile.")
            Exit Sub
        End If
        Try
            ApriCN()
            ' USERID is looked up in every group, not only this one, so a name already used in any
            ' group is refused.
            Dim esiste As Boolean = Not Esegui("SELECT USERID FROM [USER] WHERE USERID = ?", utente).EOF
            If Not esiste Then Esegui("INSERT INTO [USER] (USERID, GROUPID, PROFILE) VALUES (?, ?, ?)", utente, gruppo, ProfileTxt.Text.Trim)
            ' The connection is closed in both cases, before any message is shown.
            CN.Close()
            If esiste Then
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "The user " & utente & " already exists.")
                Exit Sub
            End If
            ' The boxes are cleared and the list reloaded only after a successful insert.
            UserTxt.Text = ""
            ProfileTxt.Text = ""
            CaricaUtenti()
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error saving the user. " & ex.Message)
        End Try
    End Sub

    Private Sub DelUserBut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DelUserBut.Click
        Dim utente As String = UtenteScelto()
        If utente = "" Then
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Select a user.")
            Exit Sub
        End If
        ' Any answer other than Yes keeps the user.
        If NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Question, NorderenMsgBox.Stile.YesNoCancel, "Do you confirm deletion of the user " & utente & "?") <> NorderenMsgBox.Risultato.Yes Then Exit Sub
        ApriCN()
        ' The user's history rows are deleted before the user row, so no history row is left for a
        ' USERID that is gone.
        Esegui("DELETE FROM TrainingHistory WHERE USERID = ?", utente)
        Esegui("DELETE FROM [USER] WHERE USERID = ?", utente)
        CN.Close()
        ' Reloading also empties HistoryList, since the deleted user's selection is gone.
        CaricaUtenti()
    End Sub

    ''' <summary>Shows the words the selected user has trained, with their date.</summary>
    Private Sub UsersList_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles UsersList.SelectedIndexChanged
        ' Cleared first, so the history stays empty when no user is selected.
        HistoryList.Items.Clear()
        Dim utente As String = UtenteScelto()
        If utente = "" Then Exit Sub
        ApriCN()
        ' Rows come in whatever order the database returns them, since the query has no ORDER BY.
        Dim rs As Recordset = Esegui("SELECT WORD, DATA FROM TrainingHistory WHERE USERID = ?", utente)
        While Not rs.EOF
            HistoryList.Items.Add(rs.Fields("WORD").Value.ToString & " - " & rs.Fields("DATA").Value.ToString)
            rs.MoveNext()
        End While
        CN.Close()
    End Sub
End Class
