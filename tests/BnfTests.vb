''' <summary>The BNF form: editing a project's grammars and compiling them through the LCF service.</summary>
Public Class BnfTests

    ''' <summary>
    ''' Opens the form by clicking the first item of the manager tab's panel whose text is "BNF",
    ''' then returns the BNF form Ui.FormOf finds; First throws if no panel has that text.
    ''' </summary>
    Private Shared Function ShowBnf(ByVal menu As RibbonMenu) As BNF
        menu.ManagerTab.Panels.First(Function(p) p.Text = "BNF").Items(0).PerformClick()
        Return Ui.FormOf(Of BNF)()
    End Function

    ''' <summary>The icon of a grammar's row whose template icon is given.</summary>
    Private Shared Function RowIcon(ByVal bnf As BNF, ByVal template As PictureBox, ByVal row As Integer) As PictureBox
        ' An icon belongs to a row when its Image is the very same object as the template's Image
        ' (a reference test, not a pixel compare) and its Tag text equals the row number. For
        ' example, row 0's compile icon is the PictureBox sharing IconComp's Image whose Tag is
        ' "0". First throws if none matches.
        Return bnf.Controls.OfType(Of Panel).SelectMany(Function(p) p.Controls.OfType(Of PictureBox)).
            First(Function(p) p.Image Is template.Image AndAlso CStr(p.Tag) = row.ToString())
    End Function

    ''' <summary>The row of a grammar file, by its name.</summary>
    Private Shared Function RowOf(ByVal bnf As BNF, ByVal name As String) As Integer
        ' Row numbers come from the label's Tag rather than its place on the form, so this holds
        ' however the rows are laid out.
        Return CInt(bnf.Controls.OfType(Of Panel).SelectMany(Function(p) p.Controls.OfType(Of Label)).First(Function(l) l.Text = name).Tag)
    End Function

    <Fact>
    Public Sub CompilingAGrammarWritesTheLcfTheServiceAnswers()
        Ui.StartLcfService()
        Dim ini As String = Ui.CopyOfDefaults("LcfPlant")
        Dim lcf As String = Path.Combine(Path.GetDirectoryName(ini), "default_eng.lcf")
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, ini)
                   Dim bnf As BNF = ShowBnf(menu)
                   ' The answer is queued before the click because compiling over the existing
                   ' default_eng.lcf asks whether to overwrite it during that click; the first
                   ' expected message is that prompt.
                   Ui.Answers.Enqueue("Yes")
                   Ui.Click(RowIcon(bnf, bnf.IconComp, 0))
                   Assert.Equal({lcf & " already exist. Do you want overwrite it?", lcf & " successfully created."}, Ui.Messages.ToArray())
               End Sub)
        Dim compiled As String = File.ReadAllText(lcf)
        ' The service's output begins with an LF-separated header naming the language, then the
        ' grammar.
        Assert.StartsWith("LCF1" & vbLf & "language=ENG" & vbLf & "!grammar default", compiled)
        Assert.Contains("rule 1 command: enter | tab | repeat", compiled)
    End Sub

    <Fact>
    Public Sub AGrammarTheServiceRefusesIsReportedAndWritesNothing()
        Ui.StartLcfService()
        Dim ini As String = Ui.CopyOfDefaults("FaultPlant")
        Dim folder As String = Path.GetDirectoryName(ini)
        ' The test relies on row 0 being broken.bnf, since the closing check looks for broken.lcf.
        File.WriteAllText(Path.Combine(folder, "broken.bnf"), "!start <nothing>;")
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, ini)
                   Dim bnf As BNF = ShowBnf(menu)
                   ' No answer is queued: broken.lcf does not exist, so no overwrite prompt is
                   ' expected, and Assert.Single confirms the error is the only message.
                   Ui.Click(RowIcon(bnf, bnf.IconComp, 0))
                   Assert.Single(Ui.Messages)
                   Assert.StartsWith("Error creating file lcf.", Ui.Messages(0))
                   ' The message carries the service's own reason after the form's prefix.
                   Assert.Contains("#BNF header is missing", Ui.Messages(0))
               End Sub)
        Assert.False(File.Exists(Path.Combine(folder, "broken.lcf")))
    End Sub

    <Fact>
    Public Sub AnEditedGrammarIsSavedBack()
        Dim ini As String = Ui.CopyOfDefaults("EditBnfPlant")
        Dim grammar As String = Path.Combine(Path.GetDirectoryName(ini), "default_eng.bnf")
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, ini)
                   Dim bnf As BNF = ShowBnf(menu)
                   Ui.Click(RowIcon(bnf, bnf.IconEdit, 0))
                   Assert.Contains("<command>: enter | tab | repeat;", bnf.RichTextBox1.Text)
                   bnf.RichTextBox1.Text = bnf.RichTextBox1.Text.Replace("repeat;", "repeat | back;")
                   Ui.Click(bnf.SaveBut)
                   ' A plain Save writes without asking anything.
                   Assert.Empty(Ui.Messages)
               End Sub)
        ' ReadAllLines with Contains matches a whole line, so the edited rule must stand on a line
        ' of its own.
        Assert.Contains("<command>: enter | tab | repeat | back;", File.ReadAllLines(grammar))
    End Sub

    <Fact>
    Public Sub EditsGoToTheFileInTheEditorWhateverRowIsClicked()
        Dim ini As String = Ui.CopyOfDefaults("SwitchBnfPlant")
        Dim folder As String = Path.GetDirectoryName(ini)
        Dim grammar As String = Path.Combine(folder, "default_eng.bnf")
        Dim other As String = Path.Combine(folder, "other.bnf")
        ' other.bnf holds only a header and is compared byte for byte at the end, which proves no
        ' edit was ever saved into it.
        File.WriteAllText(other, "#BNF+EM V2.1;" & vbCrLf)
        ' gone.bnf exists when the list is built, so it gets a row; it is deleted only after its
        ' icon has been found.
        File.WriteAllText(Path.Combine(folder, "gone.bnf"), "")
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, ini)
                   Dim bnf As BNF = ShowBnf(menu)
                   Ui.Click(RowIcon(bnf, bnf.IconEdit, RowOf(bnf, "default_eng.bnf")))
                   bnf.RichTextBox1.AppendText(vbLf & "<one>: one;")
                   ' Cancel keeps the file in the editor, and Save writes it there.
                   Ui.Answers.Enqueue("Cancel")
                   Ui.Click(RowIcon(bnf, bnf.IconEdit, RowOf(bnf, "other.bnf")))
                   Ui.Click(bnf.SaveBut)
                   ' After Save as, the editor holds the copy: later edits are saved to it.
                   Ui.OnDialog(Of SaveProject)(Sub(f)
                                                   f.ExpTree.ExpandANode(folder)
                                                   f.PrjNameTxt.Text = "copy.bnf"
                                                   Ui.Click(f.SaveBut)
                                               End Sub)
                   Ui.Click(RowIcon(bnf, bnf.IconSaveAs, RowOf(bnf, "default_eng.bnf")))
                   bnf.RichTextBox1.AppendText(vbLf & "<two>: two;")
                   ' Yes saves the pending edit before switching; because of Save as, it goes to
                   ' copy.bnf, which the last two checks tell apart from default_eng.bnf.
                   Ui.Answers.Enqueue("Yes")
                   Ui.Click(RowIcon(bnf, bnf.IconEdit, RowOf(bnf, "other.bnf")))
                   ' A file gone since the list was made is reported.
                   Dim gone As PictureBox = RowIcon(bnf, bnf.IconEdit, RowOf(bnf, "gone.bnf"))
                   File.Delete(Path.Combine(folder, "gone.bnf"))
                   Ui.Click(gone)
                   ' Three messages are expected: the two prompts and the open error. Save and
                   ' Save as add none.
                   Assert.Equal(3, Ui.Messages.Count)
                   Assert.Equal({"The file " & grammar & " has been changed. Do you want to save it?",
                                 "The file " & Path.Combine(folder, "copy.bnf") & " has been changed. Do you want to save it?"}, Ui.Messages.Take(2).ToArray())
                   Assert.StartsWith("Error opening file. ", Ui.Messages(2))
               End Sub)
        Assert.Equal("#BNF+EM V2.1;" & vbCrLf, File.ReadAllText(other))
        Assert.Contains("<one>: one;", File.ReadAllLines(grammar))
        Assert.DoesNotContain("<two>: two;", File.ReadAllLines(grammar))
        Assert.Contains("<two>: two;", File.ReadAllLines(Path.Combine(folder, "copy.bnf")))
    End Sub
End Class
