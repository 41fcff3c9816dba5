Imports System.Collections    ' Espone le funzionalità degli hashtable
Imports System.Windows.Forms  ' Espone le funzionalità della winform
Imports System.IO



''' <summary>
''' Mangingfile BNF
''' </summary>
''' <remarks></remarks>

Public Class BNF
    Inherits nordeRen.FormBase

    Private files As ArrayList
    Private WithEvents pannello As Panel
    Private table As Hashtable
    Private fields As Bnfvalues
    Private pathBNF As String
    Private oldpathBNF As String
    Private bnfSaved As Boolean = True
    ''' <summary>The tooltips of the rows, one for the whole form.</summary>
    Private suggerimenti As New ToolTip

#Region "OVERRIDE METHOD"
    ''' <summary>
    ''' Richiamata quando viene caricato il form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BNF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        init()
    End Sub

    ''' <summary>
    ''' Inizializzazione del form
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub init()
        ' The designer icons are only templates. Their images are shared by the per-row icons, so
        ' they are hidden but must not be removed.
        IconDel.Visible = False
        IconComp.Visible = False
        IconEdit.Visible = False
        IconSaveAs.Visible = False
        PannelloEdit.Visible = False
        SaveBut.Visible = False
        Try
            refresh_txt()
        Catch ex As Exception
            ' If the folder cannot be listed, the form stays with no file panel.
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error initializing BNF")
        End Try
    End Sub
#End Region

#Region "Metodi"
    ''' <summary>
    ''' Refresh pannello, i Bnf sono visualizzati a schermo centrati
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub refresh_txt()
        'inizializzazione array di files
        files = New ArrayList()
        ' The folder is listed once.
        For Each percorso As String In Directory.GetFiles(UtilityRibbonMenu.Directory)
            ' Files whose extension is .bnf, in any case, are listed.
            Dim ext As String = IO.Path.GetExtension(percorso).ToLower
            If (ext = ".bnf") Then
                files.Add(percorso)
            End If
        Next

        'Inizializzazione array di controlli
        Dim Txt(files.Count) As Label
        Dim TxtPath(files.Count) As TextBox
        Dim IconComp(files.Count) As PictureBox
        Dim IconEdit(files.Count) As PictureBox
        Dim IconDel(files.Count) As PictureBox
        Dim IconSaveAs(files.Count) As PictureBox
        Dim gapTop As Integer = 20
        Dim distance As Integer = 25
        Dim i As Integer = 0

        If (Me.Controls.Contains(pannello)) Then
            Me.Controls.Remove(pannello)
        End If
        Dim vecchio As Panel = pannello
        pannello = New Panel
        suggerimenti.RemoveAll()
        ' The keys are row indexes as Integer, matching the string Tag on every row control.
        ' Handlers parse the Tag back to find the row's Bnfvalues.
        table = New Hashtable

        If files.Count = 0 Then
            Dim NoBnf As Label = New Label

            NoBnf.Text = "No files available"
            NoBnf.BackColor = Color.SlateGray
            NoBnf.BorderStyle = BorderStyle.None
            NoBnf.Left = 40
            NoBnf.Top = gapTop
            i = 1
            pannello.Controls.Add(NoBnf)
        End If

        'ciclo sull'array di files caricando la label corrispondente
        For i = 0 To files.Count - 1

            fields = New Bnfvalues

            TxtPath(i) = New TextBox
            TxtPath(i).Text = files.Item(i).ToString
            fields.FilePath = TxtPath(i)

            Txt(i) = New Label

            Txt(i).Font = New Font("Calibri", 11, FontStyle.Regular)
            Txt(i).BackColor = Color.SlateGray
            Txt(i).Left = 40
            ' Rows are 25 px apart from top 20, so row 2 sits at 70.
            Txt(i).Top = gapTop + (distance * i)
            Txt(i).Text = IO.Path.GetFileName(files.Item(i))
            Txt(i).BorderStyle = BorderStyle.None
            Txt(i).Tag = i.ToString
            Txt(i).Height = 18
            Txt(i).Width = 150
            Txt(i).ForeColor = Color.WhiteSmoke
            AddHandler Txt(i).MouseEnter, AddressOf Txt_MouseEnter
            AddHandler Txt(i).MouseLeave, AddressOf Txt_MouseLeave

            pannello.Controls.Add(Txt(i))
            fields.File = Txt(i)

            IconComp(i) = New PictureBox
            IconComp(i).Image = Me.IconComp.Image
            IconComp(i).SizeMode = PictureBoxSizeMode.Zoom
            IconComp(i).BackColor = Color.SlateGray
            IconComp(i).Cursor = Cursors.Hand
            IconComp(i).Height = 18
            IconComp(i).Width = 20
            ' The four row icons sit side by side at x 190, 210, 230 and 250, each 20 px wide.
            IconComp(i).Left = 190
            IconComp(i).Top = gapTop + (distance * i)
            IconComp(i).Tag = i.ToString
            IconComp(i).Visible = False
            suggerimenti.SetToolTip(IconComp(i), "Compile")
            AddHandler IconComp(i).MouseEnter, AddressOf Txt_MouseEnter
            AddHandler IconComp(i).MouseLeave, AddressOf Txt_MouseLeave
            AddHandler IconComp(i).Click, AddressOf iconComp_Click
            pannello.Controls.Add(IconComp(i))
            fields.IcoComp = IconComp(i)

            IconEdit(i) = New PictureBox
            IconEdit(i).Image = Me.IconEdit.Image
            IconEdit(i).SizeMode = PictureBoxSizeMode.Zoom
            IconEdit(i).BackColor = Color.SlateGray
            IconEdit(i).Cursor = Cursors.Hand
            IconEdit(i).Height = 18
            IconEdit(i).Width = 20
            IconEdit(i).Left = 210
            IconEdit(i).Top = gapTop + (distance * i)
            IconEdit(i).Tag = i.ToString
            IconEdit(i).Visible = False
            suggerimenti.SetToolTip(IconEdit(i), "Edit")
            AddHandler IconEdit(i).MouseEnter, AddressOf Txt_MouseEnter
            AddHandler IconEdit(i).MouseLeave, AddressOf Txt_MouseLeave
            AddHandler IconEdit(i).Click, AddressOf iconEdit_Click
            pannello.Controls.Add(IconEdit(i))
            fields.IcoEdit = IconEdit(i)

            IconSaveAs(i) = New PictureBox
            IconSaveAs(i).Image = Me.IconSaveAs.Image
            IconSaveAs(i).SizeMode = PictureBoxSizeMode.Zoom
            IconSaveAs(i).BackColor = Color.SlateGray
            IconSaveAs(i).Cursor = Cursors.Hand
            IconSaveAs(i).Height = 18
            IconSaveAs(i).Width = 20
            IconSaveAs(i).Left = 230
            IconSaveAs(i).Top = gapTop + (distance * i)
            IconSaveAs(i).Tag = i.ToString
            IconSaveAs(i).Visible = False
            suggerimenti.SetToolTip(IconSaveAs(i), "Save As")
            AddHandler IconSaveAs(i).MouseEnter, AddressOf Txt_MouseEnter
            AddHandler IconSaveAs(i).MouseLeave, AddressOf Txt_MouseLeave
            AddHandler IconSaveAs(i).Click, AddressOf iconSaveAs_Click
            pannello.Controls.Add(IconSaveAs(i))
            fields.IcoSaveAs = IconSaveAs(i)

            IconDel(i) = New PictureBox
            IconDel(i).Image = Me.IconDel.Image
            IconDel(i).SizeMode = PictureBoxSizeMode.Zoom
            IconDel(i).BackColor = Color.SlateGray
            IconDel(i).Cursor = Cursors.Hand
            IconDel(i).Height = 18
            IconDel(i).Width = 20
            IconDel(i).Left = 250
            IconDel(i).Top = gapTop + (distance * i)
            IconDel(i).Tag = i.ToString
            IconDel(i).Visible = False
            suggerimenti.SetToolTip(IconDel(i), "Delete")
            AddHandler IconDel(i).MouseEnter, AddressOf Txt_MouseEnter
            AddHandler IconDel(i).MouseLeave, AddressOf Txt_MouseLeave
            AddHandler IconDel(i).Click, AddressOf iconDel_Click
            pannello.Controls.Add(IconDel(i))
            fields.IcoDel = IconDel(i)

            'Aggiungo all'hash gli elementi così popolato al dizionario
            table.Add(i, fields)
        Next

        IconOpen.Left = 20
        ' After the loop i equals files.Count, so the New icon sits just below the last row. With
        ' 3 files that is 20 + 25*3 + 5 = 100; with none it sits below the "No files" label.
        IconOpen.Top = gapTop + (distance * Math.Max(i, 1)) + 5
        IconOpen.Visible = True
        IconOpen.Height = 20
        IconOpen.Width = 28
        IconOpen.BackColor = Color.Transparent
        suggerimenti.SetToolTip(IconOpen, "New")
        ' Adding the designer's IconOpen to the new panel moves it out of the panel that was just
        ' removed. Without this step it would disappear with the old list.
        pannello.Controls.Add(Me.IconOpen)

        IconRefresh.Left = 5
        IconRefresh.Top = 5
        IconRefresh.Visible = True
        IconRefresh.Height = 20
        IconRefresh.Width = 28
        IconRefresh.BackColor = Color.Transparent
        suggerimenti.SetToolTip(Me.IconRefresh, "Refresh")
        pannello.Controls.Add(Me.IconRefresh)
        ' The designer's icons now stand in the new panel, so the old one is released with its rows.
        If vecchio IsNot Nothing Then vecchio.Dispose()

        pannello.Left = 20
        pannello.Top = gapTop
        pannello.Height = 393
        pannello.Width = 320
        pannello.BackColor = Color.SlateGray
        pannello.BorderStyle = BorderStyle.FixedSingle
        pannello.AutoScroll = True
        AddHandler pannello.MouseMove, AddressOf BNF_MouseMove
        Me.Controls.Add(pannello)

        If (True) Then
            ' Scrolls to the end so the New icon below the last row stays in view.
            pannello.VerticalScroll.Value = pannello.VerticalScroll.Maximum
        End If
    End Sub

    ''' <summary>
    ''' Movimento del mouse sul pannello
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' Nasconde le icone dei file
    ''' </remarks>
    Public Sub BNF_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pannello.MouseMove, Me.MouseMove
        If pannello IsNot Nothing Then
            Dim control As Control
            For Each control In pannello.Controls
                If control.GetType Is GetType(PictureBox) Then

                    ' Row icons are recognised by reference equality with the template images,
                    ' because each row icon is given the same Image object. If row icons ever got
                    ' a copy of the image, they would no longer be hidden here. IconOpen and
                    ' IconRefresh use other images, so they stay visible.
                    If CType(control, PictureBox).Image Is IconDel.Image Or CType(control, PictureBox).Image Is IconEdit.Image Or CType(control, PictureBox).Image Is IconComp.Image Or CType(control, PictureBox).Image Is IconSaveAs.Image Then
                        control.Visible = False
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Movimento del mouse sopra il file
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Txt_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'recupera il bnf
        Dim field As Bnfvalues = table(Integer.Parse(sender.tag))

        'Enter mouse con il file
        field.File.BackColor = Color.DimGray
        field.IcoDel.Top = field.File.Top
        field.IcoDel.Visible = True
        field.IcoComp.Top = field.File.Top
        field.IcoComp.Visible = True
        field.IcoComp.Top = field.File.Top
        field.IcoComp.Visible = True
        field.IcoEdit.Top = field.File.Top
        field.IcoEdit.Visible = True
        field.IcoSaveAs.Top = field.File.Top
        field.IcoSaveAs.Visible = True

        'nasconde le icone degli altri file
        Dim control As Control
        For Each control In pannello.Controls
            ' Icons whose Tag matches the hovered row are left visible; every other row's icons
            ' are hidden.
            If (control.GetType Is GetType(PictureBox) And control.Visible) And sender.tag <> control.Tag Then
                If CType(control, PictureBox).Image Is IconComp.Image Or CType(control, PictureBox).Image Is IconEdit.Image Or CType(control, PictureBox).Image Is IconSaveAs.Image Or CType(control, PictureBox).Image Is IconDel.Image Then
                    control.Visible = False
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Movimento del mouse all'esterno dal file
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Txt_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A Tag at or past table.Count has no entry, so that row is skipped instead of failing the
        ' lookup.
        If sender.tag < table.Count Then


            'recupera il bnf
            Dim field As Bnfvalues = table(Integer.Parse(sender.tag))

            'Leave mouse con il file
            field.File.BackColor = Color.SlateGray
        End If
    End Sub

    ''' <summary>
    ''' Apre un editor per la creazione di un nuovo file
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub iconOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IconOpen.Click
        Try
            Dim bnf As String = ""
            Dim lcf As String = ""
            Dim currentDir As String
            Dim nameFileBnf As String
            Dim nameFileLcf As String

            currentDir = System.Windows.Forms.Application.StartupPath
            ' The TLW setting chooses the template folder under defaultFiles, and it is also the
            ' value sent to the compile service.
            Dim tlw As String = Configurazione.Instance.GetItem("TLW").Valore
            ' Templates live under the program folder in defaultFiles\<TLW>.
            Dim filedir As String = currentDir + "\defaultFiles\" + tlw

            'Copia il bnf
            bnf = IO.Path.Combine(filedir, "default_" + tlw.ToLower + ".bnf")
            lcf = IO.Path.Combine(filedir, "default_" + tlw.ToLower + ".lcf")

            ' Hour, minute and second are zero-padded and read once for both files. At 14:05:09
            ' the name is default_<tlw>140509.bnf. Two clicks in the same second give the same
            ' name, so File.Copy throws on the existing target and the error box is shown.
            Dim ora As String = Now.ToString("HHmmss")
            nameFileBnf = "default_" + tlw.ToLower + ora + ".bnf"
            nameFileLcf = "default_" + tlw.ToLower + ora + ".lcf"

            nameFileBnf = UtilityRibbonMenu.Directory + "\" + nameFileBnf
            nameFileLcf = UtilityRibbonMenu.Directory + "\" + nameFileLcf

            ' The bnf is copied before the lcf. If the lcf copy fails, the new bnf stays on disk
            ' but the list is not rebuilt until Refresh.
            File.Copy(bnf, nameFileBnf)
            File.Copy(lcf, nameFileLcf)

            Me.Controls.Remove(pannello)
            table.Clear()
            files.Clear()

            refresh_txt()
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error copying default files.")
        End Try
    End Sub

    ''' <summary>
    ''' Aggiorna lista dei file
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub iconRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IconRefresh.Click
        Me.Controls.Remove(pannello)
        table.Clear()
        files.Clear()
        refresh_txt()
    End Sub

    ''' <summary>
    ''' Cancellazione del file
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub iconDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IconDel.Click
        ' Hides the hover icons before the dialog opens.
        BNF_MouseMove(sender, e)
        Dim tmpBnfValue As Bnfvalues = table(Integer.Parse(sender.tag))
        Dim result As NorderenMsgBox.Risultato
        Try
            result = NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Question, NorderenMsgBox.Stile.YesNoCancel, "Do you confirm deletion of file " + tmpBnfValue.File.Text + "?")
            If (result = NorderenMsgBox.Risultato.Yes) Then
                ' Only the .bnf is deleted. A companion .lcf made by Compile or New stays in the
                ' folder.
                File.Delete(tmpBnfValue.FilePath.Text)
                table.Remove(Integer.Parse(sender.tag))
                Me.Controls.Remove(pannello)
                table.Clear()
                files.Clear()
                refresh_txt()
            Else
                ' No and Cancel both leave the file in place.
                Return
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error deleting file" + tmpBnfValue.File.Text + "?")
        End Try
    End Sub

    ''' <summary>
    ''' Modifica del file
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub iconEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IconEdit.Click

        BNF_MouseMove(sender, e)
        Dim tmpBnfValue As Bnfvalues
        Dim streamReader As StreamReader
        Dim fileStream As FileStream

        PannelloEdit.Visible = True
        SaveBut.Visible = True
        tmpBnfValue = table(Integer.Parse(sender.tag))
        pathBNF = tmpBnfValue.FilePath.Text

        If pathBNF <> TextCurFile.Text Then
            If Not bnfSaved Then
                Dim result As NorderenMsgBox.Risultato
                ' oldpathBNF still holds the file currently in the editor, so answering Yes saves
                ' the edits to that file, not to the one being opened.
                result = NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Question, NorderenMsgBox.Stile.YesNoCancel, "The file " + oldpathBNF + " has been changed. Do you want to save it?")

                If (result = NorderenMsgBox.Risultato.Yes) Then
                    WriteRichText(oldpathBNF)
                ElseIf (result = NorderenMsgBox.Risultato.Cancel) Then
                    ' Cancel keeps the current editor contents, and the new file is not loaded:
                    ' Save still writes to the file in the editor.
                    pathBNF = oldpathBNF
                    Return
                End If
            End If

            RichTextBox1.Clear()
            TextCurFile.Text = tmpBnfValue.File.Text
            oldpathBNF = tmpBnfValue.FilePath.Text
            Try
                fileStream = New FileStream(tmpBnfValue.FilePath.Text, FileMode.Open, FileAccess.Read)
                streamReader = New StreamReader(fileStream)
                streamReader.BaseStream.Seek(0, SeekOrigin.Begin)

                Do While streamReader.Peek() > -1
                    ' ReadLine drops the line terminator, so the lines are joined again with CRLF.
                    ' The last one gets none, as saving ends every line, the last one too.
                    RichTextBox1.AppendText(streamReader.ReadLine())
                    If streamReader.Peek() > -1 Then RichTextBox1.AppendText(vbCrLf)
                Loop
            Catch ex As Exception
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error opening file. " + ex.Message)
            Finally
                If fileStream IsNot Nothing Then fileStream.Close()
            End Try
            RichTextBox1.ScrollBars = RichTextBoxScrollBars.Both
            ' Clear and AppendText above fire TextChanged, which sets bnfSaved to False. The flag
            ' must be reset after the load, or every freshly opened file would count as modified.
            bnfSaved = True
        End If
    End Sub

    ''' <summary>
    ''' Scrive nel file passato dal path
    ''' </summary>
    ''' <param name="path"></param>
    ''' <remarks></remarks>
    Private Sub WriteRichText(ByVal path As String)
        Dim fileStream As FileStream = Nothing
        Try
            ' FileMode.Create truncates an existing file before writing.
            fileStream = New FileStream(path, FileMode.Create)
            Dim streamWriter As New StreamWriter(fileStream)

            ' Every line is written with Environment.NewLine, so the saved file has CRLF line
            ' ends.
            For rowCounter As Integer = 0 To RichTextBox1.Lines.Length - 1
                streamWriter.Write(RichTextBox1.Lines(rowCounter) + System.Environment.NewLine)
            Next

            streamWriter.Close()
            fileStream.Close()
            ' bnfSaved is set only after a successful write. After an error the editor stays
            ' marked as modified, and switching files asks again.
            bnfSaved = True
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error saving file. " + ex.Message)
        Finally
            If fileStream IsNot Nothing Then fileStream.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Compilazione del file
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub iconComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IconComp.Click
        BNF_MouseMove(sender, e)

        Dim tmpBnfValue As Bnfvalues = table(Integer.Parse(sender.tag))
        Dim tmpPath As String = tmpBnfValue.FilePath.Text
        Dim fileContent As String = Read(tmpPath)
        ' Read has already reported a file it could not read: nothing is sent to the service.
        If fileContent Is Nothing Then Return
        Dim bytesContent As Byte() = System.Text.Encoding.UTF8.GetBytes(fileContent)

        Try
            'Call WebService in order to get Lcf Buffer 
            Dim webService As ServiceNordeRen.Service = New ServiceNordeRen.Service
            Dim lcfBuffer As Byte() = Nothing
            Dim tw As String = Configurazione.Instance.GetItem("TLW").Valore

            Me.Cursor = Cursors.WaitCursor
            ' This is a synchronous call, so the form is blocked until the service answers. If it
            ' throws, the line below is skipped and the catch restores the cursor.
            lcfBuffer = webService.GetLCF(tw, System.IO.Path.GetFileName(tmpPath), bytesContent)
            Me.Cursor = Cursors.Default

            'Save lcf file in the same folder of BNF
            If (lcfBuffer Is Nothing) Then
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error creating file lcf.")
                Return
            End If

            ' The output goes next to the grammar with its extension swapped for .lcf, for
            ' example grammar.bnf becomes grammar.lcf.
            tmpPath = IO.Path.ChangeExtension(tmpPath, ".lcf")
            If Not (IO.File.Exists(tmpPath)) Then
                If (Write(tmpPath, lcfBuffer)) Then
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Information, NorderenMsgBox.Stile.OnlyOk, tmpPath + " successfully created.")
                End If
            Else
                Dim msg As NorderenMsgBox.Risultato
                msg = NorderenMsgBox.ShowDialog(nordeRen.NorderenMsgBox.Tipo.Question, nordeRen.NorderenMsgBox.Stile.YesNoCancel, tmpPath + " already exist. Do you want overwrite it?")
                If (msg = NorderenMsgBox.Risultato.Yes) Then
                    If (Write(tmpPath, lcfBuffer)) Then
                        NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Information, NorderenMsgBox.Stile.OnlyOk, tmpPath + " successfully created.")
                    End If
                ElseIf (msg = NorderenMsgBox.Risultato.No) Then
                    SaveProject.SaveType = SaveProject.TipoSalvataggio.LcfFile
                    SaveProject.ShowDialog()
                    ' An empty OutDir means no target was chosen, so nothing is written.
                    If (SaveProject.OutDir = "") Then Return
                    tmpPath = SaveProject.OutDir
                    If (Write(tmpPath, lcfBuffer)) Then
                        NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Information, NorderenMsgBox.Stile.OnlyOk, tmpPath + " successfully created.")
                    End If
                ElseIf (msg = NorderenMsgBox.Risultato.Cancel) Then
                    Return
                End If
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            NorderenMsgBox.ShowDialog(nordeRen.NorderenMsgBox.Tipo.Errors, nordeRen.NorderenMsgBox.Stile.OnlyOk, "Error creating file lcf. " + ex.Message)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Write File To System Filel
    ''' </summary>
    ''' <param name="fileName"></param>
    ''' <param name="buffer"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function Write(ByVal fileName As String, ByVal buffer As Byte()) As Boolean
        Try
            ' WriteAllBytes replaces any existing file.
            IO.File.WriteAllBytes(fileName, buffer)
            Return (True)
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(nordeRen.NorderenMsgBox.Tipo.Errors, nordeRen.NorderenMsgBox.Stile.OnlyOk, "Error writing file. " + ex.Message)
            ' The error is already shown here; callers show their success message only on True.
            Return (False)
        End Try
    End Function

    ''' <summary>
    ''' Read file content
    ''' </summary>
    ''' <param name="fileName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function Read(ByVal fileName As String) As String
        Dim reader As System.IO.StreamReader
        Dim textContent As String = ""
        Try
            reader = System.IO.File.OpenText(fileName)
            textContent = reader.ReadToEnd()
            reader.Close()
        Catch ex As Exception
            ' A file that cannot be read is reported and gives Nothing, unlike an empty file.
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error reading file. " + ex.Message)
            Return (Nothing)
        End Try
        Return (textContent)
    End Function

    ''' <summary>
    ''' Salva con un altro nome un file
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub iconSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IconSaveAs.Click
        BNF_MouseMove(sender, e)
        Dim filedir As String
        Dim tmpBnfValue As Bnfvalues = table(Integer.Parse(sender.tag))

        Try
            SaveProject.SaveType = SaveProject.TipoSalvataggio.BnfFile
            SaveProject.ShowDialog()

            If (SaveProject.OutDir = "") Then Return
            filedir = SaveProject.OutDir

            ' While the editor is shown, the editor's text is saved, whichever row's Save As icon
            ' was clicked. Only when the editor is hidden is the clicked file copied.
            If PannelloEdit.Visible = True Then
                Dim fileStream As FileStream = New FileStream(filedir, FileMode.Create)
                Dim streamWriter As New StreamWriter(fileStream)

                For rowCounter As Integer = 0 To RichTextBox1.Lines.Length - 1
                    streamWriter.Write(RichTextBox1.Lines(rowCounter) + System.Environment.NewLine)
                Next

                streamWriter.Close()
                fileStream.Close()
                bnfSaved = True
            Else
                ' File.Copy does not overwrite, so an existing target throws and is reported by
                ' the catch below.
                File.Copy(tmpBnfValue.FilePath.Text, filedir)
            End If

            TextCurFile.Text = IO.Path.GetFileName(filedir)
            ' From here on Save, and the question asked when another file is opened, write to the
            ' new file.
            pathBNF = filedir
            oldpathBNF = filedir

            ' refresh Panel
            iconRefresh_Click(sender, e)
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error saving file. " + ex.Message)
        End Try
    End Sub

    Private Sub Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBut.Click

        ' The Save button is visible only after Edit has run, and Edit sets pathBNF.
        WriteRichText(pathBNF)
    End Sub

    Private Sub RichTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged
        ' Any change, including text loaded by Edit, marks the editor as modified.
        bnfSaved = False
    End Sub

    Private Sub Save_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SaveBut.KeyDown
        ' Enter on the focused Save button saves, the same as a click.
        If (e.KeyCode = Keys.Enter) Then
            Save_Click(sender, e)
        End If
    End Sub
#End Region

End Class
