''' <summary>The BNF form: editing a project's grammars and compiling them through the LCF service.</summary>
Public Class BnfTests

    Private Shared Function ShowBnf(ByVal menu As RibbonMenu) As BNF
        menu.ManagerTab.Panels.First(Function(p) p.Text = "BNF").Items(0).PerformClick()
        Return Ui.FormOf(Of BNF)()
    End Function

    ''' <summary>The icon of a grammar's row whose template icon is given.</summary>
    Private Shared Function RowIcon(ByVal bnf As BNF, ByVal template As PictureBox, ByVal row As Integer) As PictureBox
        Return bnf.Controls.OfType(Of Panel).SelectMany(Function(p) p.Controls.OfType(Of PictureBox)).
            First(Function(p) p.Image Is template.Image AndAlso CStr(p.Tag) = row.ToString())
    End Function

    <Fact>
    Public Sub CompilingAGrammarWritesTheLcfTheServiceAnswers()
        Ui.StartLcfService()
        Dim ini As String = Ui.CopyOfDefaults("LcfPlant")
        Dim lcf As String = Path.Combine(Path.GetDirectoryName(ini), "default_eng.lcf")
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, ini)
                   Dim bnf As BNF = ShowBnf(menu)
                   Ui.Answers.Enqueue("Yes")
                   Ui.Click(RowIcon(bnf, bnf.IconComp, 0))
                   Assert.Equal({lcf & " already exist. Do you want overwrite it?", lcf & " successfully created."}, Ui.Messages.ToArray())
               End Sub)
        Dim compiled As String = File.ReadAllText(lcf)
        Assert.StartsWith("LCF1" & vbLf & "language=ENG" & vbLf & "!grammar default", compiled)
        Assert.Contains("rule 1 command: enter | tab | repeat", compiled)
    End Sub

    <Fact>
    Public Sub AGrammarTheServiceRefusesIsReportedAndWritesNothing()
        Ui.StartLcfService()
        Dim ini As String = Ui.CopyOfDefaults("FaultPlant")
        Dim folder As String = Path.GetDirectoryName(ini)
        File.WriteAllText(Path.Combine(folder, "broken.bnf"), "!start <nothing>;")
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, ini)
                   Dim bnf As BNF = ShowBnf(menu)
                   Ui.Click(RowIcon(bnf, bnf.IconComp, 0))
                   Assert.Single(Ui.Messages)
                   Assert.StartsWith("Error creating file lcf.", Ui.Messages(0))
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
                   Assert.Empty(Ui.Messages)
               End Sub)
        Assert.Contains("<command>: enter | tab | repeat | back;", File.ReadAllLines(grammar))
    End Sub
End Class
