' Loads the [REGEX] entries into a rule list, shows each rule as an editable row, and writes the
' whole group back whenever a row is confirmed or deleted. init pairs the two entries of each rule
' into regxitems and calls refresh_txt. refresh_txt discards the old panel and builds a new one,
' where each row's index is the Tag of every control in that row and the key of its entry in
' table. Key presses, the modify and delete icons and the add icon all find their row through that
' index. Confirming or deleting calls saveini, which rewrites the group from regxitems, and
' CheckSaved lists the rows that were edited but not confirmed.
Imports System.Text.RegularExpressions

''' <summary>
''' Settings screen for the [REGEX] configuration group. Each rule is stored as two entries,
''' REGEXP_name (its regular expression) and REGRUL_name (the grammar rule it applies to). Rows are
''' rebuilt from regxitems on every change, and each row's controls are found through table by
''' their Tag index.
''' </summary>
Public Class Regx
    Inherits FormBase

    ''' <summary>
    ''' A rule named PHONE is stored as REGEXP_PHONE (its expression) and REGRUL_PHONE (its grammar
    ''' rule); init strips these prefixes to pair the entries, and saveini adds them back.
    ''' </summary>
    Private Const PrefissoRegexp As String = "REGEXP_"
    Private Const PrefissoRegrul As String = "REGRUL_"

    ''' <summary>
    ''' The rules in row order: row i of the panel shows Items(i), so each insert or removal is
    ''' followed by refresh_txt to keep the tags in step with list positions.
    ''' </summary>
    Private regxitems As Regxeles
    ''' <summary>
    ''' The group read by init; saveini empties its entries before writing the rules again.
    ''' </summary>
    Private elemento As itemsFileIni
    ''' <summary>
    ''' True while the row added by the add icon is unconfirmed; a confirm or a delete clears it.
    ''' </summary>
    Private nuovo As Boolean = False
    ''' <summary>
    ''' Maps a row index to that row's Regxvalues; it is rebuilt by every refresh_txt, so its keys
    ''' run from 0 to Count-1.
    ''' </summary>
    Private table As New Hashtable
    Private WithEvents pannello As Panel

    Private Sub Regx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        init()
    End Sub

    ''' <summary>
    ''' Reads the rules of the [REGEX] group and rebuilds the rows.
    ''' </summary>
    Public Overrides Sub init()
        ' State is reset before the group check, so with no [REGEX] group the list is empty and
        ' the method returns without rebuilding the rows.
        nuovo = False
        elemento = Configurazione.Instance.GetGroup("[REGEX]")
        regxitems = New Regxeles
        If elemento Is Nothing Then Exit Sub
        For Each item As itemFileIni In elemento.Items
            If item.Nome.StartsWith(PrefissoRegexp) Then
                Dim nome As String = item.Nome.Substring(PrefissoRegexp.Length)
                ' A rule's two entries may come in either order: the first creates the rule with
                ' the other field empty, and the second fills that field in when getItem returns a
                ' rule for the name.
                Dim regola As Regxele = regxitems.getItem(nome)
                If regola Is Nothing Then
                    regxitems.AggiungiItem(item.Nome, nome, "", item.Valore)
                Else
                    regola.Regexp = item.Valore
                End If
            ElseIf item.Nome.StartsWith(PrefissoRegrul) Then
                Dim nome As String = item.Nome.Substring(PrefissoRegrul.Length)
                Dim regola As Regxele = regxitems.getItem(nome)
                If regola Is Nothing Then
                    ' Name always carries the REGEXP_ prefix, even when the REGRUL_ entry comes
                    ' first.
                    regxitems.AggiungiItem(PrefissoRegexp & nome, nome, item.Valore, "")
                Else
                    regola.Regrul = item.Valore
                End If
            End If
        Next
        Try
            refresh_txt()
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error initializing Regex")
        End Try
    End Sub

    Private Function NuovoTesto(ByVal testo As String, ByVal left As Integer, ByVal width As Integer, ByVal riga As Integer, ByVal bordo As Boolean) As TextBox
        Dim txt As New TextBox
        txt.Font = New Font("Calibri", 11, FontStyle.Regular)
        txt.BackColor = Color.SlateGray
        txt.ForeColor = Color.WhiteSmoke
        txt.Left = left
        ' Rows are 25 pixels apart from a top of 20, so row 2 sits at 70; the Tag holds the row
        ' index for the key handler.
        txt.Top = 20 + 25 * riga
        txt.Width = width
        txt.Height = 20
        txt.Text = testo
        txt.Tag = riga.ToString
        txt.BorderStyle = If(bordo, BorderStyle.FixedSingle, BorderStyle.None)
        AddHandler txt.KeyDown, AddressOf TxtRegx_KeyDown
        AddHandler txt.Enter, AddressOf Txt_Enter
        AddHandler txt.Leave, AddressOf Txt_Leave
        pannello.Controls.Add(txt)
        Return txt
    End Function

    Private Function NuovaIcona(ByVal immagine As Image, ByVal left As Integer, ByVal riga As Integer, ByVal visibile As Boolean) As PictureBox
        Dim ico As New PictureBox
        ' Row icons share the Image instance of the hidden template icon, as in Licence and
        ' Remapping, so CheckSaved tells the warning icons apart by reference.
        ico.Image = immagine
        ico.SizeMode = PictureBoxSizeMode.Zoom
        ico.BackColor = Color.SlateGray
        ico.Height = 20
        ico.Width = 20
        ico.Left = left
        ico.Top = 20 + 25 * riga
        ' The Tag carries the row index, so the modify and delete click handlers can find their
        ' row.
        ico.Tag = riga.ToString
        ico.Visible = visibile
        pannello.Controls.Add(ico)
        Return ico
    End Function

    Private Sub refresh_txt()
        ' The old panel is dropped and every row is rebuilt from regxitems, so text typed but not
        ' yet confirmed in any row is replaced by the stored values.
        If Me.Controls.Contains(pannello) Then
            Me.Controls.Remove(pannello)
        End If
        pannello = New Panel
        table = New Hashtable
        Dim i As Integer
        For i = 0 To regxitems.Items.Count - 1
            Dim regola As Regxele = regxitems.Items(i)
            ' The new row keeps a border until it is confirmed.
            Dim bordo As Boolean = nuovo And i = regxitems.Items.Count - 1
            Dim fields As New Regxvalues
            fields.IcoWarn = NuovaIcona(iconWarning.Image, 18, i, False)
            fields.IcoOk = NuovaIcona(iconOk.Image, 18, i, False)
            fields.Nameregx = NuovoTesto(regola.Nameregexp, 45, 120, i, bordo)
            fields.Regrul = NuovoTesto(regola.Regrul, 170, 120, i, bordo)
            fields.Regx = NuovoTesto(regola.Regexp, 295, 290, i, bordo)
            fields.IcoMod = NuovaIcona(IconMod.Image, 595, i, True)
            fields.IcoMod.Cursor = Cursors.Hand
            Dim ttMod As New ToolTip()
            ttMod.SetToolTip(fields.IcoMod, "Modify")
            AddHandler fields.IcoMod.Click, AddressOf iconMod_Click
            fields.IcoDel = NuovaIcona(IconDel.Image, 620, i, True)
            fields.IcoDel.Cursor = Cursors.Hand
            Dim ttDel As New ToolTip()
            ttDel.SetToolTip(fields.IcoDel, "Delete")
            AddHandler fields.IcoDel.Click, AddressOf iconDel_Click
            fields.NameIsSaved = Not bordo
            fields.RegrulIsSaved = Not bordo
            fields.RegxIsSaved = Not bordo
            table.Add(i, fields)
        Next

        ' The add icon sits just below the last row.
        IconOpen.Left = 20
        ' After the loop, i equals the number of rules, so with 3 rules the icon's top is 20 + 75
        ' + 5 = 100, and with none it is 25.
        IconOpen.Top = 20 + 25 * i + 5
        IconOpen.Visible = True
        IconOpen.Height = 20
        IconOpen.Width = 28
        IconOpen.BackColor = Color.Transparent
        Dim elOpen As New ToolTip()
        elOpen.SetToolTip(IconOpen, "New")
        ' Adding IconOpen to the new panel moves it out of the discarded one, so the same icon is
        ' reused across rebuilds.
        pannello.Controls.Add(IconOpen)

        pannello.Left = 20
        pannello.Top = 20
        pannello.Height = 393
        pannello.Width = 660
        pannello.BackColor = Color.SlateGray
        pannello.BorderStyle = BorderStyle.FixedSingle
        pannello.AutoScroll = True
        Me.Controls.Add(pannello)
        ' The column titles stand over the columns of the panel.
        Label1.Left = pannello.Left + 45
        Label2.Left = pannello.Left + 170
        Label3.Left = pannello.Left + 295
    End Sub

    Private Sub Txt_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        DirectCast(sender, TextBox).BackColor = Color.SlateGray
    End Sub

    Private Sub Txt_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        DirectCast(sender, TextBox).BackColor = Color.DarkGray
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' One tick hides every OK icon and stops the timer, so the mark set on confirmation shows
        ' for a single interval.
        For Each fields As Regxvalues In table.Values
            fields.IcoOk.Visible = False
        Next
        Timer1.Enabled = False
    End Sub

    Private Sub iconOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IconOpen.Click
        ' A blank row is added only when the list is empty or the last row already has a name, so
        ' at most one blank row is pending.
        If regxitems.Items.Count = 0 OrElse regxitems.Items(regxitems.Items.Count - 1).Nameregexp <> "" Then
            cambiaStatoProgetto(sender, e)
            nuovo = True
            regxitems.AggiungiItem("", "", "", "")
            refresh_txt()
        End If
    End Sub

    Private Sub iconDel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        cambiaStatoProgetto(sender, e)
        ' The tag matches the list position because every change rebuilds the rows; the rebuild
        ' after the removal renumbers the remaining rows.
        regxitems.Items.RemoveAt(Integer.Parse(sender.tag))
        nuovo = False
        refresh_txt()
        saveini()
    End Sub

    ''' <summary>
    ''' Opens a confirmed row for editing again: its boxes get a border and the name takes the
    ''' focus.
    ''' </summary>
    Private Sub iconMod_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only the borders and focus change; the row counts as confirmed until a key is pressed in
        ' one of its boxes.
        Dim fields As Regxvalues = table(Integer.Parse(sender.tag))
        fields.Nameregx.BorderStyle = BorderStyle.FixedSingle
        fields.Regrul.BorderStyle = BorderStyle.FixedSingle
        fields.Regx.BorderStyle = BorderStyle.FixedSingle
        fields.Nameregx.Focus()
    End Sub

    ''' <summary>
    ''' Any key marks the row unconfirmed; Enter confirms it when its fields are complete, its name
    ''' is not used by another row and its expression is a valid regular expression.
    ''' </summary>
    Private Sub TxtRegx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        cambiaStatoProgetto(sender, e)
        ' Every key, Enter included, first shows the warning icon and clears the flag of the box
        ' typed in. If validation then fails, the icon stays and CheckSaved reports the row.
        Dim riga As Integer = Integer.Parse(sender.tag)
        Dim fields As Regxvalues = table(riga)
        fields.IcoOk.Visible = False
        fields.IcoWarn.Visible = True
        If sender Is fields.Nameregx Then fields.NameIsSaved = False
        If sender Is fields.Regrul Then fields.RegrulIsSaved = False
        If sender Is fields.Regx Then fields.RegxIsSaved = False
        If e.KeyCode <> Keys.Return Then Exit Sub

        ' Names are trimmed and compared in upper case, so "phone" in one row clashes with "PHONE"
        ' in another. The row's own entry is skipped, so an unchanged name can be confirmed again.
        Dim nome As String = fields.Nameregx.Text.Trim.ToUpper
        If nome = "" Then
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Insert the name of the rule.")
            Exit Sub
        End If
        For i As Integer = 0 To regxitems.Items.Count - 1
            If i <> riga AndAlso regxitems.Items(i).Nameregexp.ToUpper = nome Then
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "The rule " & nome & " already exists. Delete and retry")
                Exit Sub
            End If
        Next
        If fields.Regrul.Text.Trim = "" Then
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Insert the grammar rule of " & nome & ".")
            Exit Sub
        End If
        ' The expression is not trimmed, so a pattern of spaces passes this check and goes on to
        ' the Regex test below.
        If fields.Regx.Text = "" Then
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Insert the regular expression of " & nome & ".")
            Exit Sub
        End If
        Try
            ' Building a Regex is the syntax check: a pattern such as "(abc" throws
            ' ArgumentException, and the row stays unconfirmed.
            Dim prova As New Regex(fields.Regx.Text)
        Catch ex As ArgumentException
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "The regular expression of " & nome & " is not correct." & vbCrLf & ex.Message)
            Exit Sub
        End Try

        ' Values reach the list only here, so regxitems holds only confirmed values.
        Dim regola As Regxele = regxitems.Items(riga)
        regola.Nameregexp = nome
        regola.Name = PrefissoRegexp & nome
        regola.Regrul = fields.Regrul.Text.Trim
        regola.Regexp = fields.Regx.Text
        fields.Nameregx.Text = nome
        fields.Nameregx.BorderStyle = BorderStyle.None
        fields.Regrul.BorderStyle = BorderStyle.None
        fields.Regx.BorderStyle = BorderStyle.None
        fields.NameIsSaved = True
        fields.RegrulIsSaved = True
        fields.RegxIsSaved = True
        fields.IcoWarn.Visible = False
        fields.IcoOk.Visible = True
        ' Starts the one-shot timer whose tick hides the OK icons after 1500 ms.
        Timer1.Interval = 1500
        Timer1.Enabled = True
        nuovo = False
        saveini()
    End Sub

    ''' <summary>
    ''' Empties the group loaded in init and writes every named rule back, in list order.
    ''' </summary>
    Private Sub saveini()
        ' The rule list is the source, so a rule removed from the list leaves the group, and a
        ' pending row with no name is not written.
        elemento.Items.Clear()
        For Each regola As Regxele In regxitems.Items
            If regola.Nameregexp <> "" Then
                Configurazione.Instance.AggiungiItem("[REGEX]", PrefissoRegexp & regola.Nameregexp, regola.Regexp, "sistema")
                Configurazione.Instance.AggiungiItem("[REGEX]", PrefissoRegrul & regola.Nameregexp, regola.Regrul, "sistema")
            End If
        Next
    End Sub

    Public Function CheckSaved() As ArrayList
        Dim lst As New ArrayList
        ' Keys of table run from 0 to Count-1, as refresh_txt set them; the name returned is the
        ' box's current text, which may differ from the stored rule while the row is unconfirmed.
        For i As Integer = 0 To table.Count - 1
            Dim fields As Regxvalues = table(i)
            If fields.IcoWarn.Visible Then lst.Add(fields.Nameregx.Text)
        Next
        Return lst
    End Function
End Class
