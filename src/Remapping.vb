''' <summary>
''' Edits the "[REMAPPING]" configuration group as a scrollable list of word pairs and writes each
''' change back to that group. init reads every entry named "WORD…", splits its value at the first
''' '-' into remapitems, and refresh_txt builds one row of text boxes and icons per item. Each row
''' is stored in table under its index, and every row control carries that index as its Tag, which
''' is how the event handlers find their row. Enter in a row, or a special key, passes through
''' compute, which validates the text, updates the matching remapitems entry and calls saveini.
''' Adding or deleting a row changes remapitems, then clears and rebuilds the whole panel so indices
''' stay contiguous.
''' </summary>
Public Class Remapping
    Inherits FormBase

    ''' <summary>
    ''' True only while the first part of init runs, so the CheckAutoenter handler does not flag the
    ''' project as changed during loading.
    ''' </summary>
    Private loadstate As Boolean
    ''' <summary>
    ''' Holds the word pairs in row order; the position in Items is the row index that table keys
    ''' and control Tags refer to.
    ''' </summary>
    Private remapitems As Remapeles
    ''' <summary>
    ''' The "[REMAPPING]" group read from Configurazione; saveini trims its item list before
    ''' re-adding the rows.
    ''' </summary>
    Private elemento As itemsFileIni
    ''' <summary>
    ''' Maps a row index (Integer key) to the Remapvalues holding that row's text boxes and icons;
    ''' refresh_txt replaces it on every rebuild.
    ''' </summary>
    Private table As Hashtable
    ''' <summary>
    ''' Scratch holder; refresh_txt creates a new one for each row before storing it in table.
    ''' </summary>
    Private fields As Remapvalues
    ''' <summary>
    ''' Holds all row controls; refresh_txt replaces it with a new Panel each time, and Handles
    ''' re-attaches to whichever instance it holds.
    ''' </summary>
    Private WithEvents pannello As Panel
    ''' <summary>
    ''' True when the last item was just added by the New icon, so refresh_txt draws that row with
    ''' borders and scrolls to it.
    ''' </summary>
    Private nuovo As Boolean = False
    ''' <summary>
    ''' Index of the row last edited, set by the key handlers and after a special key is inserted.
    ''' </summary>
    Private z As Integer
    ''' <summary>
    ''' Filler label that bridges the gap between an edited row's WordTo box and its delete icon;
    ''' rebuilt by refresh_txt.
    ''' </summary>
    Private gradino As Label
    ''' <summary>The tooltips of the rows, one for the whole form.</summary>
    Private suggerimenti As New ToolTip

    ''' <summary>
    ''' Loading the form runs the same init that an external caller can run to reload the group.
    ''' </summary>
    Private Sub Remapping_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        init()

    End Sub

    Public Overrides Sub init()

        ' Set before the Try and cleared after it, so loadstate ends up False even when loading
        ' throws.
        loadstate = True
        Try

            nuovo = False

            ' Rebuilding remapitems from scratch drops any unsaved rows; only entries of this
            ' group whose name starts with "WORD" become rows.
            elemento = Configurazione.Instance.GetGroup("[REMAPPING]")
            remapitems = New Remapeles()
            Dim i As Integer
            Dim primo As String
            Dim secondo As String
            Dim index As String
            For i = 0 To elemento.Items.Count - 1
                index = elemento.Items(i).Nome
                If Mid(elemento.Items(i).Nome, 1, 4) = "WORD" Then
                    ' A value without '-' still gets a row, showing error text, with an empty
                    ' stored Value.
                    If Not elemento.Items(i).Valore.Contains("-") Then
                        primo = "% ERROR %"
                        secondo = "% incorrect format %"
                        remapitems.AggiungiItem(index, primo, secondo, "")
                    Else
                        Dim parti As Integer
                        ' Splits at the first '-', so "HI-A-B" gives "HI" and "A-B".
                        parti = elemento.Items(i).Valore.IndexOf("-")
                        primo = elemento.Items(i).Valore.Substring(0, parti)
                        Dim ss As String
                        ss = elemento.Items(i).Valore.Substring(parti + 1, elemento.Items(i).Valore.Length - parti - 1)
                        ' The right part passes through UtilityRemapping.SetupWords for display,
                        ' while the raw part is kept for the stored value.
                        secondo = UtilityRemapping.SetupWords(ss)
                        ' Rebuilds the original value exactly, because primo and ss are the text
                        ' on either side of the first dash.
                        Dim ff As String = primo & "-" & ss
                        remapitems.AggiungiItem(index, primo, secondo, ff)
                    End If
                End If
            Next
            ' These designer icons are only image sources: rows copy their Image, and MouseMove
            ' and CheckSaved find row icons by comparing against these same Image references.
            IconDel.Visible = False
            iconWarning.Visible = False
            iconOk.Visible = False
            IconSpecKey.Visible = False
            refresh_txt()
            ' Runs the auto-enter pass once with loadstate still True, so any "(ADDENTER)" is
            ' stripped if the box is checked without marking a change.
            CheckAutoenter_CheckedChanged(New Object, New EventArgs)

        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error initializing Remapping.")
        End Try

        loadstate = False

        Try
            ' Tooltips from the XML settings are matched by control Text against controls placed
            ' directly on the form, not those inside pannello; each match gets its own ToolTip.
            Dim rootxml As RootXML = SerializazionSupport.Deserialize
            For i As Integer = 0 To rootxml.remapping.Items.Count - 1
                Dim ctrl As Control
                For Each ctrl In Me.Controls
                    If Not String.IsNullOrEmpty(ctrl.Text) Then
                        If ctrl.Text = rootxml.remapping.Items(i).name Then
                            Dim toolTip1 As New System.Windows.Forms.ToolTip
                            toolTip1.SetToolTip(ctrl, rootxml.remapping.Items(i).tooltip)
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error initializing xml settings (Network)")
        End Try

    End Sub

    Private Sub refresh_txt()
        ' VB array bounds are inclusive, so each array has one slot more than the item count; only
        ' slots 0 to Count-1 are filled.
        Dim boxinf(remapitems.Items.Count) As TextBox
        Dim boxsup(remapitems.Items.Count) As TextBox
        Dim Ico(remapitems.Items.Count) As PictureBox
        Dim col(remapitems.Items.Count) As PictureBox
        Dim del(remapitems.Items.Count) As PictureBox
        Dim spec(remapitems.Items.Count) As PictureBox
        Dim go1 As Integer = 20
        Dim ad As Integer = 50
        Dim go2 As Integer = 20
        Dim pa As Integer = 25


        ' The old panel is only detached here; it is kept in vecchio and disposed after IconOpen
        ' has moved out of it.
        If Me.Controls.Contains(pannello) Then
            Me.Controls.Remove(pannello)
        End If

        Dim vecchio As Panel = pannello
        pannello = New Panel()
        ' Clears the delete and special-key tooltips of the previous rows before new ones are set.
        suggerimenti.RemoveAll()

        gradino = New Label

        table = New Hashtable

        Dim lablow1 As New Label
        lablow1.Font = New Font("Calibri", 11, FontStyle.Bold)
        lablow1.BackColor = Color.SlateGray
        lablow1.Left = 40
        lablow1.Width = 90
        lablow1.Top = go2
        lablow1.Text = "Word From"
        lablow1.ForeColor = Color.WhiteSmoke
        pannello.Controls.Add(lablow1)

        Dim lablow2 As New Label
        lablow2.Font = New Font("Calibri", 11, FontStyle.Bold)
        lablow2.BackColor = Color.SlateGray
        lablow2.Left = 160
        lablow2.Top = go2
        lablow2.Text = "Word To"
        lablow2.ForeColor = Color.WhiteSmoke
        pannello.Controls.Add(lablow2)

        Dim i As Integer

        ' Each row sits at Top = 50 + 25 * i, so row 2 is at 100; both text boxes and all four
        ' icons of a row share that Top.
        For i = 0 To remapitems.Items.Count - 1


            fields = New Remapvalues
            boxinf(i) = New TextBox
            boxinf(i).Font = New Font("Calibri", 11, FontStyle.Regular)
            boxinf(i).BackColor = Color.SlateGray
            boxinf(i).Left = 40
            boxinf(i).Top = ad + pa * i
            boxinf(i).Text = remapitems.Items(i).WordFrom
            ' Only the last row of a rebuild that follows the New icon is drawn bordered, which
            ' marks it as the row being typed into.
            If nuovo And i = remapitems.Items.Count - 1 Then
                boxinf(i).BorderStyle = BorderStyle.FixedSingle
            Else
                boxinf(i).BorderStyle = BorderStyle.None
            End If
            ' The Tag is the row index as a string; every handler parses it back to reach table
            ' and remapitems, which is why any row removal forces a full rebuild.
            boxinf(i).Tag = i.ToString
            ' Tab order runs WordFrom then WordTo for each row in turn: 0,1 for row 0, 2,3 for row
            ' 1.
            boxinf(i).TabIndex = i * 2
            boxinf(i).Height = 14
            boxinf(i).Width = 100
            boxinf(i).ForeColor = Color.WhiteSmoke
            AddHandler boxinf(i).MouseEnter, AddressOf Txt_MouseEnter
            AddHandler boxinf(i).MouseLeave, AddressOf Txt_MouseLeave
            AddHandler boxinf(i).KeyDown, AddressOf TxtPar_KeyDown
            AddHandler boxinf(i).Leave, AddressOf Txt_Leave
            AddHandler boxinf(i).Enter, AddressOf Txt_Enter
            pannello.Controls.Add(boxinf(i))
            fields.WordFrom = boxinf(i)
            fields.WordFromIsSaved = True
            boxsup(i) = New TextBox
            boxsup(i).Font = New Font("Calibri", 11, FontStyle.Regular)
            boxsup(i).BackColor = Color.SlateGray
            boxsup(i).Left = 140
            boxsup(i).Top = ad + pa * i
            boxsup(i).Text = remapitems.Items(i).WordTo
            If nuovo And i = remapitems.Items.Count - 1 Then
                boxsup(i).BorderStyle = BorderStyle.FixedSingle
            Else
                boxsup(i).BorderStyle = BorderStyle.None
            End If
            boxsup(i).Tag = i.ToString
            boxsup(i).TabIndex = i * 2 + 1
            boxsup(i).Height = 20
            boxsup(i).Width = 165
            boxsup(i).ForeColor = Color.WhiteSmoke
            AddHandler boxsup(i).MouseEnter, AddressOf Txt_MouseEnter
            AddHandler boxsup(i).MouseLeave, AddressOf Txt_MouseLeave
            AddHandler boxsup(i).KeyDown, AddressOf TxtValue_KeyDown
            AddHandler boxsup(i).Leave, AddressOf Txt_Leave
            AddHandler boxsup(i).Enter, AddressOf Txt_Enter
            pannello.Controls.Add(boxsup(i))
            fields.WordTo = boxsup(i)
            fields.WordToIsSaved = True

            ' The warning and ok icons share one spot left of the row; the key handlers show the
            ' warning and compute swaps it for the ok icon.
            Ico(i) = New PictureBox
            Ico(i).Image = iconWarning.Image
            Ico(i).SizeMode = PictureBoxSizeMode.Zoom
            Ico(i).BackColor = Color.SlateGray
            Ico(i).Height = 20
            Ico(i).Width = 20
            Ico(i).Left = 18
            Ico(i).Top = ad + pa * i
            Ico(i).Tag = i.ToString
            Ico(i).Visible = False
            pannello.Controls.Add(Ico(i))
            fields.IcoWarn = Ico(i)

            col(i) = New PictureBox
            col(i).Image = iconOk.Image
            col(i).SizeMode = PictureBoxSizeMode.Zoom
            col(i).BackColor = Color.SlateGray
            col(i).Height = 20
            col(i).Width = 20
            col(i).Left = 18
            col(i).Top = ad + pa * i
            col(i).Tag = i.ToString
            col(i).Visible = False
            pannello.Controls.Add(col(i))
            fields.IcoOk = col(i)

            ' The special-key and delete icons stay hidden until the mouse enters the row, and
            ' MouseMove over blank space hides them again.
            spec(i) = New PictureBox
            spec(i).Image = IconSpecKey.Image
            spec(i).SizeMode = PictureBoxSizeMode.Zoom
            spec(i).BackColor = Color.SlateGray
            spec(i).Cursor = Cursors.Hand
            spec(i).Height = 18
            spec(i).Width = 35
            spec(i).Left = 305
            spec(i).Top = ad + pa * i
            spec(i).Tag = i.ToString
            spec(i).Visible = False
            suggerimenti.SetToolTip(spec(i), "Insert Special Key")
            AddHandler spec(i).MouseEnter, AddressOf Txt_MouseEnter
            AddHandler spec(i).MouseLeave, AddressOf Txt_MouseLeave
            AddHandler spec(i).Click, AddressOf IconSpecKey_Click
            pannello.Controls.Add(spec(i))
            fields.IcoSpecKey = spec(i)


            del(i) = New PictureBox
            del(i).Image = IconDel.Image
            del(i).SizeMode = PictureBoxSizeMode.Zoom
            del(i).BackColor = Color.SlateGray
            del(i).Cursor = Cursors.Hand
            del(i).Height = 18
            del(i).Width = 20
            del(i).Left = 331
            del(i).Top = ad + pa * i
            del(i).Tag = i.ToString
            del(i).Visible = False
            suggerimenti.SetToolTip(del(i), "Delete")
            AddHandler del(i).MouseEnter, AddressOf Txt_MouseEnter
            AddHandler del(i).MouseLeave, AddressOf Txt_MouseLeave
            AddHandler del(i).Click, AddressOf iconDel_Click
            pannello.Controls.Add(del(i))
            fields.IcoDel = del(i)

            ' Key i is an Integer, so lookups must use Int32 keys, as the handlers do with
            ' Int32.Parse of the Tag.
            table.Add(i, fields)

        Next

        IconOpen.Left = 20
        ' After the loop, i equals the item count, so the New icon goes just below the last row:
        ' with 3 rows, 50 + 75 + 5 = 130.
        IconOpen.Top = ad + pa * i + 5
        IconOpen.Visible = True
        IconOpen.Height = 20
        IconOpen.Width = 28
        IconOpen.BackColor = Color.Transparent
        suggerimenti.SetToolTip(IconOpen, "New")
        pannello.Controls.Add(IconOpen)
        ' The New icon now stands in the new panel, so the old one is released with its rows.
        If vecchio IsNot Nothing Then vecchio.Dispose()

        ' Label placed at the New icon's position, 3 pixels lower.
        Dim labbox As New Label
        labbox.BorderStyle = BorderStyle.None
        labbox.BackColor = Color.SlateGray
        labbox.Left = IconOpen.Left
        labbox.Top = IconOpen.Top + 3
        pannello.Controls.Add(labbox)

        ' The filler starts hidden; Txt_MouseEnter sizes and shows it only for rows whose WordTo
        ' still has a border.
        gradino.BorderStyle = BorderStyle.None
        gradino.BackColor = Color.DimGray
        gradino.Visible = False
        AddHandler gradino.MouseEnter, AddressOf gradino_MouseEnter
        AddHandler gradino.MouseLeave, AddressOf gradino_MouseLeave
        pannello.Controls.Add(gradino)

        pannello.Left = 20
        pannello.Top = go1
        pannello.Height = 395

        pannello.Width = 390
        pannello.BackColor = Color.SlateGray
        pannello.BorderStyle = BorderStyle.FixedSingle
        pannello.AutoScroll = True
        AddHandler pannello.MouseMove, AddressOf Remapping_MouseMove
        Me.Controls.Add(pannello)


        ' The last row is looked up by key Count - 1; when there are no rows that key is missing,
        ' the Hashtable returns Nothing and no scrolling is done.
        Dim scend As Boolean = True
        If scend Then
            ' A bordered last row is a new one, so the view scrolls to the bottom to reveal it;
            ' otherwise it returns to the top.
            If Not (table(table.Count - 1)) Is Nothing Then
                If (CType(table(table.Count - 1), Remapvalues).WordFrom.BorderStyle <> BorderStyle.None) Or _
                    (CType(table(table.Count - 1), Remapvalues).WordTo.BorderStyle <> BorderStyle.None) Then
                    pannello.VerticalScroll.Value = pannello.VerticalScroll.Maximum
                Else
                    pannello.VerticalScroll.Value = pannello.VerticalScroll.Minimum
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Any mouse move over the form or over blank panel space hides the hover icons and the filler;
    ''' moves over child controls do not reach here.
    ''' </summary>
    Public Sub Remapping_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _
       Me.MouseMove, pannello.MouseMove

        If Not pannello Is Nothing Then
            Dim ctrl As Control
            For Each ctrl In pannello.Controls
                ' Row hover icons are found by their shared Image reference; the warning and ok
                ' icons use other images and are left alone.
                If ctrl.GetType Is GetType(PictureBox) Then
                    If CType(ctrl, PictureBox).Image Is IconDel.Image Or CType(ctrl, PictureBox).Image _
                        Is IconSpecKey.Image Then
                        ctrl.Visible = False
                    End If
                End If
                If ctrl.GetType Is GetType(TextBox) Then
                    ' Puts the edit color back on the focused box, since Txt_MouseLeave may have
                    ' reset it to the resting color.
                    If CType(ctrl, TextBox).Focused Then
                        CType(ctrl, TextBox).BackColor = Color.DarkGray
                    End If

                End If
            Next
            gradino.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Shared by both text boxes and the two hover icons of a row; all carry the same Tag, so any
    ''' of them highlights the whole row.
    ''' </summary>
    Private Sub Txt_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim stxt As Remapvalues = CType(table(int32.Parse(sender.tag)), Remapvalues)
        stxt.WordFrom.BackColor = Color.DimGray
        stxt.WordTo.BackColor = Color.DimGray
        stxt.IcoDel.Top = stxt.WordFrom.Top
        stxt.IcoDel.Visible = True
        stxt.IcoDel.BackColor = Color.DimGray
        stxt.IcoSpecKey.Top = stxt.WordFrom.Top
        stxt.IcoSpecKey.Visible = True
        stxt.IcoSpecKey.BackColor = Color.DimGray

        ' For a row still bordered, the filler spans from the right edge of WordTo (140 + 165 =
        ' 305) to the right edge of the delete icon (331 + 20 = 351), 46 pixels wide.
        If Not (stxt.WordTo.BorderStyle = BorderStyle.None) Then
            gradino.Visible = True
            gradino.Top = stxt.WordFrom.Top
            gradino.Left = stxt.WordTo.Left + stxt.WordTo.Width
            gradino.Width = stxt.IcoDel.Left + stxt.IcoDel.Width - gradino.Left
            gradino.Height = stxt.WordTo.Height
        End If

        Dim ctrl As Control
        For Each ctrl In pannello.Controls
            ' The Tag string comparison keeps this row's icons and hides the delete and
            ' special-key icons of every other row.
            If ctrl.GetType Is GetType(PictureBox) And ctrl.Visible And sender.tag <> _
                             ctrl.Tag Then
                If CType(ctrl, PictureBox).Image Is IconDel.Image Or CType(ctrl, PictureBox).Image _
                    Is IconSpecKey.Image Then
                    ctrl.Visible = False
                End If
            End If
        Next
    End Sub

    Private Sub Txt_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Guards the lookup with a late-bound comparison of the Tag against the row count before
        ' parsing it.
        If sender.tag < table.Count Then
            Dim stxt As Remapvalues = CType(table(int32.Parse(sender.tag)), Remapvalues)
            stxt.WordFrom.BackColor = Color.SlateGray
            stxt.WordTo.BackColor = Color.SlateGray
        End If
    End Sub

    ''' <summary>
    ''' The filler has no Tag, so its row is found by matching Top; row Tops differ by 25, so at
    ''' most one row matches.
    ''' </summary>
    Private Sub gradino_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)

        For i As Integer = 0 To table.Count - 1
            Dim stxt As Remapvalues = CType(table(i), Remapvalues)
            If stxt.WordFrom.Top = gradino.Top Then
                stxt.WordFrom.BackColor = Color.DimGray
                stxt.WordTo.BackColor = Color.DimGray
            End If
        Next
    End Sub

    Private Sub gradino_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)

        For i As Integer = 0 To table.Count - 1
            Dim stxt As Remapvalues = CType(table(i), Remapvalues)
            If stxt.WordFrom.Top = gradino.Top Then
                stxt.WordFrom.BackColor = Color.SlateGray
                stxt.WordTo.BackColor = Color.SlateGray
            End If
        Next
    End Sub

    ''' <summary>
    ''' Focus colors: DarkGray while a box has focus and SlateGray once it loses it.
    ''' </summary>
    Private Sub Txt_Leave(ByVal sender As Object, ByVal e As EventArgs)

        CType(sender, TextBox).BackColor = Color.SlateGray

    End Sub

    Private Sub Txt_Enter(ByVal sender As Object, ByVal e As EventArgs)

        CType(sender, TextBox).BackColor = Color.DarkGray

    End Sub

    ''' <summary>
    ''' One-shot: it hides every ok icon, then switches itself off until compute starts it again.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        For i As Integer = 0 To table.Count - 1
            Dim sipanel As Remapvalues
            sipanel = CType(table(i), Remapvalues)
            If Not sipanel Is Nothing Then
                sipanel.IcoOk.Visible = False
            End If
        Next
        Timer1.Enabled = False
    End Sub


    Private Sub IconSpecKey_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Hides the hover icons first so they are not left showing behind the modal dialog.
        Remapping_MouseMove(sender, e)
        Dim sptx As Remapvalues = CType(table(int32.Parse(sender.tag())), Remapvalues)
        AddSpecialKey.ActSpecKeyTxt.Text = sptx.WordTo.Text
        AddSpecialKey.ShowDialog()
        ' An empty SpecialKey means nothing was chosen, and the row stays unchanged.
        If UtilityRemapping.SpecialKey <> "" Then
            cambiaStatoProgetto(sender, e)
            sptx.WordTo.Text = UtilityRemapping.SpecialKey
            ' The clicked icon shares the row's Tag and Top, so compute updates the right item and
            ' places the ok icon at that row.
            compute(sender, sptx)
            z = int32.Parse(sender.tag())
        End If
    End Sub

    ''' <summary>
    ''' The item is removed before the rebuild, and saveini then renumbers the remaining names so no
    ''' index gap is left.
    ''' </summary>
    Private Sub iconDel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        cambiaStatoProgetto(sender, e)
        If Not String.IsNullOrEmpty(sender.tag) Then
            ' Removes the clicked row by its index, whatever its text, then rebuilds the panel so
            ' row indices and Tags are renumbered from zero.
            remapitems.Items.RemoveAt(int32.Parse(sender.tag()))
        End If

        Me.Controls.Remove(pannello)
        table.Clear()
        nuovo = False
        refresh_txt()
        saveini()
    End Sub

    ''' <summary>
    ''' A blank row is added only when the list is empty or the last row already has a WordFrom, so
    ''' repeated clicks never stack several blank rows.
    ''' </summary>
    Private Sub iconOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IconOpen.Click
        cambiaStatoProgetto(sender, e)
        If remapitems.Items.Count = 0 Then
            Me.Controls.Remove(pannello)
            table.Clear()
            nuovo = True
            remapitems.AggiungiItem("", "", "", "")
            refresh_txt()
        Else
            Dim ultimo As Remapele
            ultimo = remapitems.Items(remapitems.Items.Count - 1)
            If (ultimo.WordFrom <> "") Then
                Me.Controls.Remove(pannello)
                table.Clear()
                nuovo = True
                remapitems.AggiungiItem("", "", "", "")
                refresh_txt()
            End If
        End If
    End Sub

    ''' <summary>
    ''' KeyDown fires before the pressed character reaches the box, so the row is flagged as unsaved
    ''' on any key, while the text checked on Enter is what was typed before it.
    ''' </summary>
    Private Sub TxtPar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        cambiaStatoProgetto(sender, e)
        Dim primo As Remapvalues = CType(table(int32.Parse(sender.tag())), Remapvalues)
        primo.WordFrom.Text = sender.text
        primo.IcoWarn.Top = sender.top - 2
        primo.IcoWarn.Visible = True
        primo.WordFromIsSaved = False
        z = int32.Parse(sender.tag)
        If e.keycode = Keys.Enter Then
            ' Stored WordFrom values are uppercase after compute, so the typed word is uppercased
            ' before being compared with every other row; on a match the row stays unsaved with
            ' its warning icon.
            For i As Integer = 0 To remapitems.Items.Count - 1
                If i <> sender.tag Then
                    primo.WordFrom.Text = UCase(primo.WordFrom.Text)
                    If remapitems.Items(i).WordFrom = primo.WordFrom.Text Then
                        NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, _
                                              "Remapping of " & primo.WordFrom.Text & _
                                              " already exists. Delete and retry")
                        Exit Sub
                    End If
                End If
            Next

            ' An empty WordFrom is never stored; the row keeps its warning icon until a word is
            ' entered.
            If primo.WordFrom.Text <> "" Then

                sender.BorderStyle = BorderStyle.None
                primo.WordFromIsSaved = True
                primo.WordTo.BorderStyle = BorderStyle.None
                primo.WordFrom.Text = UCase(primo.WordFrom.Text)
                primo.WordTo.Text = UCase(primo.WordTo.Text)
                compute(sender, primo)
                primo.WordFrom.SelectionStart = 0
            Else
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Insert the word to remap")
            End If
        End If


    End Sub

    Private Sub TxtValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        cambiaStatoProgetto(sender, e)
        ' Runs the token-deleting Backspace and Delete handling before the rest of this handler
        ' reads the text.
        txtSetupWordTo_KeyDown(sender, e)
        Dim primo As Remapvalues = CType(table(int32.Parse(sender.tag())), Remapvalues)
        primo.WordTo.Text = sender.text
        primo.IcoWarn.Top = sender.top - 2
        primo.IcoWarn.Visible = True
        primo.WordToIsSaved = False
        z = int32.Parse(sender.tag)
        If e.keycode = Keys.Enter Then
            ' The word typed first must not repeat another row's either.
            For i As Integer = 0 To remapitems.Items.Count - 1
                If i <> sender.tag AndAlso remapitems.Items(i).WordFrom = UCase(primo.WordFrom.Text) Then
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Remapping of " & UCase(primo.WordFrom.Text) & " already exists. Delete and retry")
                    Exit Sub
                End If
            Next
            ' Enter in the WordTo box still requires a WordFrom, since the stored item is keyed by
            ' that word.
            If primo.wordFrom.Text <> "" Then

                sender.BorderStyle = BorderStyle.None
                gradino.Visible = False
                primo.WordToIsSaved = True
                primo.WordFrom.BorderStyle = BorderStyle.None
                primo.WordFrom.Text = UCase(primo.WordFrom.Text)
                primo.WordTo.Text = UCase(primo.WordTo.Text)
                compute(sender, primo)
                primo.WordTo.SelectionStart = 0
            Else
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Insert the word to remap")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Validates WordTo, stores both words and the derived Value in the remapitems item at the
    ''' sender's Tag, and saves; sender only supplies that Tag and the Top used for the ok icon.
    ''' </summary>
    Private Sub compute(ByVal sender As Object, ByVal app As Remapvalues)
        app.wordFrom.Text = app.wordFrom.Text.ToUpper
        app.wordto.Text = app.wordto.Text.ToUpper
        ' An empty WordTo skips this loop and is accepted; Char.IsLetterOrDigit also accepts
        ' non-ASCII letters.
        For i As Integer = 1 To Len(app.WordTo.Text)
            If (Mid(app.wordto.Text, i, 1)) <> ")" And (Mid(app.wordto.Text, i, 1)) <> "(" And (Mid(app.wordto.Text, i, 1)) <> "_" Then
                ' Apart from '(', ')' and '_' of the key names, every character that is not a
                ' letter or a digit is rejected, for example ':', '@' or '-'.
                If Not Char.IsLetterOrDigit(CChar(Mid(app.wordto.Text, i, 1))) Then
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, _
                    NorderenMsgBox.Stile.OnlyOk, "Only letters or numbers are allowed for the remapping!")
                    Exit Sub
                End If
            End If
        Next
        ' On a rejected character the method exits above, so neither remapitems nor the saved
        ' group change and the warning icon stays shown.
        Dim ffsup As Remapele = remapitems.Items(int32.Parse(sender.tag()))
        ffsup.WordFrom = app.WordFrom.Text
        ffsup.WordTo = app.wordto.Text
        Dim vl As String
        ' The stored Value comes from UtilityRemapping.CheckValue, not from the box text directly.
        vl = UtilityRemapping.CheckValue(app.WordFrom.Text, app.WordTo.Text)
        ffsup.Value = vl
        app.IcoWarn.Visible = False
        ' The ok icon takes the warning icon's spot, 2 pixels above the row top.
        app.IcoOk.Top = sender.top - 2
        app.IcoOk.Visible = True
        app.WordFrom.BorderStyle = BorderStyle.None
        app.WordTo.BorderStyle = BorderStyle.None
        ' The ok icon is hidden again after 1.5 seconds by Timer1_Tick.
        Timer1.Interval = 1500
        Timer1.Enabled = True
        saveini()

    End Sub

    ''' <summary>
    ''' Only Backspace or Delete pressed when the text ends in ')' is handled here; any other key
    ''' passes through unchanged.
    ''' </summary>
    Private Sub txtSetupWordTo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If (e.KeyCode = Keys.Back) Or (e.KeyCode = Keys.Delete) Then
            If Right(sender.Text, 1) = ")" Then
                ' Backspace or Delete on a closing ')' removes the whole trailing "(...)" token,
                ' so "HELLO(ENTER)" becomes "HELLO". If no '(' is found, the loop empties the
                ' text. The key itself is then dropped, so it deletes nothing more.
                e.SuppressKeyPress = True
                While Len(sender.Text) > 0

                    sender.Text = Left(sender.Text, Len(sender.Text) - 1)
                    If Right(sender.Text, 1) = "(" Then
                        sender.Text = Left(sender.Text, Len(sender.Text) - 1)
                        Exit Sub
                    End If
                End While
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the first index characters, or "" when index is 0 or less, so trimming a
    ''' one-character string gives "".
    ''' </summary>
    Public Function Left(ByVal str As String, ByVal index As Integer) As String

        If index > 0 Then
            Return str.Substring(0, index)
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Returns the last index characters only when the string is longer than index; Right("(", 1)
    ''' gives "", so a lone remaining "(" is not matched and the loop above empties it.
    ''' </summary>
    Public Function Right(ByVal str As String, ByVal index As Integer) As String

        If (str.Length - index) > 0 Then
            Return str.Substring(str.Length - index)
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Rewrites the remapping entries in row order, so saved names always run WORD1..WORDn without
    ''' gaps.
    ''' </summary>
    Private Sub saveini()
        For i As Integer = 0 To remapitems.Items.Count - 1
            remapitems.Items(i).Name = "WORD" & i + 1
        Next
        ' Keeps the first five entries of the group and drops every one after them; the group must
        ' hold at least five entries for RemoveRange to accept the count.
        elemento.Items.RemoveRange(5, elemento.Items.Count - 5)
        For j As Integer = 0 To remapitems.Items.Count - 1
            ' Each row is saved with its Value, the "from-to" string built by init or by
            ' CheckValue.
            Configurazione.Instance.AggiungiItem("[REMAPPING]", remapitems.Items(j).Name, remapitems.Items(j).Value, "sistema")
        Next

    End Sub

    Private Sub CheckAutoenter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAutoenter.CheckedChanged

        ' Nothing is done while EngineControlli.EngConState is set.
        If Not EngineControlli.EngConState Then

            If Not loadstate Then
                cambiaStatoProgetto(sender, e)
            End If
            Dim ffsup As New Remapele
            ' Only checking the box acts; unchecking leaves the rows unchanged.
            If CheckAutoenter.Checked Then
                For i As Integer = 0 To table.Count - 1
                    Dim ffrm As Remapvalues = CType(table(i), Remapvalues)
                    ffsup = remapitems.getItem(ffrm.WordFrom.Text)

                    ' Every "(ADDENTER)" is removed from the displayed WordTo, and the item found
                    ' by its WordFrom gets a recomputed Value; saveini is not called here.
                    If ffrm.WordTo.Text.Contains("ADDENTER") Then
                        ffrm.WordTo.Text = ffrm.WordTo.Text.Replace("(ADDENTER)", "")
                        ffsup.Value = UtilityRemapping.CheckValue(ffrm.WordFrom.Text, ffrm.WordTo.Text)
                    End If

                Next
            End If

        End If

    End Sub

    ''' <summary>
    ''' Lists the WordFrom of each row whose warning icon is showing, that is, rows edited since
    ''' their last successful Enter.
    ''' </summary>
    Public Function CheckSaved() As ArrayList
        Dim saved As New ArrayList
        Dim ctrl As Control
        For Each ctrl In pannello.Controls
            ' Only row icons in the panel carry a Tag, so the designer icons and labels are
            ' skipped.
            If ctrl.GetType Is GetType(PictureBox) And Not String.IsNullOrEmpty(ctrl.Tag) And ctrl.Visible Then
                If CType(ctrl, PictureBox).Image Is iconWarning.Image Then
                    Dim sptx As Remapvalues = CType(table(int32.Parse(ctrl.Tag)), Remapvalues)
                    saved.Add(sptx.WordFrom.Text)
                End If
            End If
        Next
        Return saved

    End Function

End Class
