''' <summary>The forms of the Manager tab: their edits reach vo-CE.ini, and the rules they check.</summary>
Public Class ManagerFormTests

    Private Shared Sub Save(ByVal menu As RibbonMenu)
        ' Save is the third item, at index 2, of the ribbon's orb menu.
        menu.ribbon.OrbDropDown.MenuItems(2).PerformClick()
    End Sub

    <Fact>
    Public Sub AnEditInEachManagerFormReachesTheIniOnSave()
        Dim ini As String = Ui.CopyOfDefaults("EditPlant")
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, ini)
                   ' Each edit goes to a different form of the Manager tab, so the asserts after
                   ' the run show that every form writes its own entries on Save.
                   RibbonMenu.FormMainSetup.TextBatterylevel.Text = "30"
                   Ui.FormOf(Of Grammar)().TextConfidence.Text = "70"
                   ' Network's port box is found by its control name "PORT", the same name as the
                   ' ini entry.
                   Ui.FormOf(Of Network)().Controls("PORT").Text = "2424"
                   Ui.FormOf(Of Language)().TextVocestarted.Text = "Ready"
                   Ui.FormOf(Of LanguageUser)().TextRepeatstr.Text = "again"
                   Ui.FormOf(Of LanguageTrain)().TextTrainingendword.Text = "STOP"
                   Dim remapping As Remapping = RibbonMenu.FormRemapping
                   remapping.CheckBeep.Checked = True
                   ' IconOpen gives a row for a new pair; its boxes are the third row, at index 2,
                   ' which is saved as WORD3.
                   Ui.Click(remapping.IconOpen)
                   Dim pair As TextBox() = Ui.RowBoxes(remapping, 2)
                   ' The remap is typed first and the word second, since pressing the key in the
                   ' word box confirms the pair.
                   pair(1).Text = "HI"
                   ' "hello" is stored upper-cased, and HI is stored as the three-digit codes of H
                   ' and I, 072 and 073, giving HELLO-072073.
                   Ui.TypeAndPress(pair(0), "hello")
                   Dim licence As Licence = RibbonMenu.FormLicence
                   ' 30 hexadecimal characters is one of the two forms the licence accepts.
                   Ui.TypeAndPress(Ui.RowBoxes(licence, 0)(1), "0123456789abcdef0123456789abcd")
                   Save(menu)
                   ' None of the edits raised a message.
                   Assert.Empty(Ui.Messages)
               End Sub)
        Assert.Equal("30", Ui.IniValue(ini, "BATTERYLEVEL"))
        Assert.Equal("70", Ui.IniValue(ini, "CONFIDENCE"))
        Assert.Equal("2424", Ui.IniValue(ini, "PORT"))
        Assert.Equal("Ready", Ui.IniValue(ini, "VOCESTARTED"))
        Assert.Equal("again", Ui.IniValue(ini, "REPEATSTR"))
        Assert.Equal("STOP", Ui.IniValue(ini, "TRAININGENDWORD"))
        Assert.Equal("1", Ui.IniValue(ini, "BEEP"))
        Assert.Equal("HELLO-072073", Ui.IniValue(ini, "WORD3"))
        Assert.Equal("0123456789abcdef0123456789abcd", Ui.IniValue(ini, "LICENCE1"))
    End Sub

    <Fact>
    Public Sub MainSetupRefusesValuesOutOfRangeOrNotNumbersAndRestoresTheStoredOne()
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, Ui.CopyOfDefaults("RangePlant"))
                   Dim main As MainSetup = RibbonMenu.FormMainSetup
                   ' 150 is above the 1 to 100 range of VOLUME.
                   main.TextVolume.Text = "150"
                   main.TextRate.Text = "abc"
                   Dim grammar As Grammar = Ui.FormOf(Of Grammar)()
                   ' 20000 is above the 10000 limit of CONFIDENCE.
                   grammar.TextConfidence.Text = "20000"
                   ' There is one message per refused value, in the order the values were typed.
                   Assert.Equal({"VOLUME: the value must be between 1 and 100.", "RATE: only numbers are allowed",
                                 "CONFIDENCE: the value must be between 0 and 10000."}, Ui.Messages.ToArray())
                   ' Each refused box shows the value stored in the project again: 80, 50 and 50.
                   Assert.Equal("80", main.TextVolume.Text)
                   Assert.Equal("50", main.TextRate.Text)
                   Assert.Equal("50", grammar.TextConfidence.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub MainSetupTurnsTagsIntoCodesPlainOrEbcdicAndBack()
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, Ui.CopyOfDefaults("TagPlant"))
                   Dim main As MainSetup = RibbonMenu.FormMainSetup
                   Assert.Equal("<<", main.StartTagTxt.Text)
                   main.StartTagTxt.Text = "[A"
                   ' Without EBCDIC, each character becomes its three-digit ASCII code: [ is 91
                   ' and A is 65.
                   Assert.Equal("091065", main.StartTagModTxt.Text)
                   main.CheckEBCDIC.Checked = True
                   main.EndTagTxt.Text = "<A"
                   ' With EBCDIC on, the codes are EBCDIC ones: < is 76 and A is 193.
                   Assert.Equal("076193", main.EndTagModTxt.Text)
                   ' A control character has its code too.
                   main.EndTagTxt.Text = "<" & vbTab
                   ' Tab is 5 in EBCDIC, written as 005.
                   Assert.Equal("076005", main.EndTagModTxt.Text)
               End Sub)
        ' getStringFromEBCDIC reads three digits per character and maps each code back to its
        ' character.
        Assert.Equal("<A", Utility.getStringFromEBCDIC("076193"))
        ' A2E returns the EBCDIC bytes as characters: byte 76 read as a character is L, and tab
        ' becomes Chr(5).
        Assert.Equal("L" & Chr(5), Utility.A2E("<" & vbTab))
    End Sub

    <Fact>
    Public Sub RemappingRefusesARepeatedWordAnEmptyWordAndSymbols()
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, Ui.CopyOfDefaults("PairPlant"))
                   ' The Remapping button of the Manager tab shows the form.
                   menu.ManagerTab.Panels.First(Function(p) p.Text = "Remapping").Items(0).PerformClick()
                   Dim remapping As Remapping = RibbonMenu.FormRemapping
                   Assert.True(remapping.Visible)
                   Ui.Click(remapping.IconOpen)
                   Dim pair As TextBox() = Ui.RowBoxes(remapping, 2)
                   ' ENTER is already a remapped word in the project, so this pair is refused, and
                   ' the message shows the word upper-cased.
                   Ui.TypeAndPress(pair(0), "enter")
                   ' An empty word is refused with its own message.
                   Ui.TypeAndPress(pair(0), "")
                   pair(1).Text = "A:B"
                   ' A remap holding ":" is refused, since only letters and digits are allowed.
                   Ui.TypeAndPress(pair(0), "colon")
                   ' A repeated word is refused too when the pair is confirmed from its second box.
                   Ui.TypeAndPress(pair(0), "tab", Keys.Tab)
                   Ui.TypeAndPress(pair(1), "X")
                   Assert.Equal({"Remapping of ENTER already exists. Delete and retry", "Insert the word to remap",
                                 "Only letters or numbers are allowed for the remapping!", "Remapping of TAB already exists. Delete and retry"}, Ui.Messages.ToArray())
                   ' The refused row stays unconfirmed, so Save refuses and names it.
                   Assert.NotEmpty(remapping.CheckSaved())
               End Sub)
        ' H becomes 072, (VK_TAB) becomes 009 and (ADDENTER) becomes the # at the end, all after
        ' the upper-cased word and a dash.
        Assert.Equal("GO-072009#", UtilityRemapping.CheckValue("GO", "H(VK_TAB)(ADDENTER)"))
        ' SetupWords reverses this, turning the codes back into the keys and (ADDENTER).
        Assert.Equal("H(VK_TAB)(ADDENTER)", UtilityRemapping.SetupWords("072009#"))
        ' Left Alt is A4 (164), right Alt A5 (165), both ways.
        Assert.Equal("ALT-164165", UtilityRemapping.CheckValue("ALT", "(VK_LMENU)(VK_RMENU)"))
        Assert.Equal("(VK_LMENU)(VK_RMENU)", UtilityRemapping.SetupWords("164165"))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheRowClickedEvenWhileItsWordIsBeingEdited()
        Dim ini As String = Ui.CopyOfDefaults("DeletePairPlant")
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, ini)
                   Dim remapping As Remapping = RibbonMenu.FormRemapping
                   ' Row 0's word is left as ENTERX, still being edited, when its delete icon is
                   ' clicked.
                   Ui.TypeAndPress(Ui.RowBoxes(remapping, 0)(0), "ENTERX", Keys.X)
                   ' Delete icons share IconDel's image and carry their row index in Tag, so Tag
                   ' "0" picks the first row.
                   Ui.Click(remapping.Controls.OfType(Of Panel).SelectMany(Function(p) p.Controls.OfType(Of PictureBox)).
                            First(Function(p) p.Image Is remapping.IconDel.Image AndAlso CStr(p.Tag) = "0"))
                   Save(menu)
                   Assert.Empty(Ui.Messages)
               End Sub)
        ' The remaining row, TAB, is renumbered to WORD1.
        Assert.Equal("TAB-009", Ui.IniValue(ini, "WORD1"))
        ' No WORD2 line is left after the delete.
        Assert.DoesNotContain(File.ReadAllLines(ini), Function(l) l.StartsWith("WORD2="))
    End Sub

    <Fact>
    Public Sub LicenceTakesThirtyNineDigitsOrThirtyHexCharactersOnly()
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, Ui.CopyOfDefaults("KeyPlant"))
                   Dim licence As Licence = RibbonMenu.FormLicence
                   Dim number As TextBox = Ui.RowBoxes(licence, 0)(1)
                   ' An empty number gives "Insert the licence number."
                   Ui.TypeAndPress(number, "")
                   ' Five digits are neither 39 digits nor 30 hexadecimal characters.
                   Ui.TypeAndPress(number, "12345")
                   ' This is thirty characters, but g is not hexadecimal.
                   Ui.TypeAndPress(number, "0123456789abcdef0123456789abcg")
                   ' 39 digits are accepted without a message.
                   Ui.TypeAndPress(Ui.RowBoxes(licence, 0)(1), New String("7"c, 39))
                   Assert.Equal({"Insert the licence number.", "The licence number is not correct.", "The licence number is not correct."}, Ui.Messages.ToArray())
                   ' An empty CheckSaved result means the row was confirmed.
                   Assert.Empty(licence.CheckSaved())
               End Sub)
    End Sub

    <Fact>
    Public Sub AnOlderIniIsMergedIntoTheLanguageDefaultsByName()
        Dim ini As String = Ui.CopyOfDefaults("OldPlant")
        ' This is an old layout: the settings sit in [MAIN] and [OLD], FOO is not a known name,
        ' and GO has no "=".
        File.WriteAllText(ini, String.Join(vbCrLf, {"[MAIN]", "TLW=ENG", "VOLUME=33", "FOO=1", "", "[OLD]", "WORD1=A-065", "REGEXP_X=^x$", "LICENCE1=", "GO"}))
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, ini)
                   ' Names with no place in the defaults are reported together, in file order.
                   Assert.Equal({"Can not bind the following parameters: FOO, GO"}, Ui.Messages.ToArray())
                   ' Save writes the merged entries back in the current layout.
                   Save(menu)
                   ' A project of the current layout opened next is read as it is, its own [UNKNOWN] too.
                   Dim current As String = Ui.CopyOfDefaults("CurrentPlant")
                   File.AppendAllText(current, vbCrLf & "[UNKNOWN]" & vbCrLf & "FOO=1" & vbCrLf)
                   Ui.DropFile(menu, current)
                   ' There is still one message, because the current project's own [UNKNOWN] group
                   ' raises none.
                   Assert.Single(Ui.Messages)
               End Sub)
        Dim lines As String() = File.ReadAllLines(ini)
        ' VOLUME keeps the old file's 33 rather than the default.
        Assert.Equal("33", Ui.IniValue(ini, "VOLUME"))
        ' A value the old file lacks takes the default.
        Assert.Equal("50", Ui.IniValue(ini, "RATE"))
        ' Takes the lines after a group's header, up to the next blank line.
        Dim group As Func(Of String, String()) = Function(g) lines.SkipWhile(Function(l) l <> g).Skip(1).TakeWhile(Function(l) l <> "").ToArray()
        ' WORD1 moves from [OLD] to [REMAPPING], after that group's default entries.
        Assert.Equal({"AUTOENTER=1", "BEEP=0", "BEEPWAV=", "REMAPFIRSTMATCH=0", "RECOGNIZEONLYFIRSTUTTERANCE=0", "WORD1=A-065"}, group("[REMAPPING]"))
        Assert.Equal({"REGEXP_X=^x$"}, group("[REGEX]"))
        Assert.Equal({"LICENCE1="}, group("[LICENCE]"))
        ' Unknown names end up in [UNKNOWN], and GO, which had no value, is written as GO=.
        Assert.Equal({"FOO=1", "GO="}, group("[UNKNOWN]"))
    End Sub

    <Fact>
    Public Sub AnIniLackingAGroupOrWithMoreEntriesThanTheDefaultsOpens()
        Dim fewer As String = Ui.CopyOfDefaults("FewerPlant")
        ' TakeWhile keeps only the lines before [LICENCE], so that group and everything after it
        ' are dropped.
        File.WriteAllLines(fewer, File.ReadAllLines(fewer).TakeWhile(Function(l) l <> "[LICENCE]"))
        Dim more As String = Ui.CopyOfDefaults("MorePlant")
        ' An empty WORD3 entry is added to the group that ends before [REGEX], one more entry than
        ' the defaults hold.
        File.WriteAllText(more, File.ReadAllText(more).Replace("[REGEX]", "WORD3=" & vbCrLf & vbCrLf & "[REGEX]"))
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, fewer)
                   ' The title holds the full path of the file just opened.
                   Assert.Equal("vo-CE Tools - " & fewer, menu.Text)
                   Ui.DropFile(menu, more)
                   Assert.Equal("vo-CE Tools - " & more, menu.Text)
                   Save(menu)
                   Assert.Empty(Ui.Messages)
               End Sub)
        ' The extra entry is kept and saved, still empty.
        Assert.Equal("", Ui.IniValue(more, "WORD3"))
    End Sub

    <Fact>
    Public Sub ConfigurazioneParsesAndWritesTheIni()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "conf-test")
        Directory.CreateDirectory(folder)
        ' The file mixes several cases: a licence name before any group, spaces around "=", a
        ' value holding "=", a name with no value, and the MAIN group again as [main].
        File.WriteAllText(Path.Combine(folder, "a.ini"), String.Join(vbCrLf, {"LICENCE2 = x", "[MAIN]", " KEY = a=b ", "ALONE", "", "[main]", "OTHER=1"}))
        Dim conf As Configurazione = Configurazione.Instance
        conf.Items.Clear()
        conf.Inizializza(folder, "a.ini", "sistema")
        ' LICENCE2 is put in [LICENCE] and [main] joins [MAIN], so there are two groups.
        Assert.Equal({"[LICENCE]", "[MAIN]"}, conf.Items.Select(Function(g) g.Gruppo).ToArray())
        ' Name and value are trimmed and split at the first "=", which leaves a=b as the value.
        Assert.Equal("a=b", conf.GetItem("[MAIN]", "KEY", "sistema").Valore)
        Assert.Equal("", conf.GetItem("[MAIN]", "ALONE", "sistema").Valore)
        ' Groups and names are found without regard to case.
        Assert.Equal("1", conf.GetItem("[Main]", "other", "sistema").Valore)
        conf.WriteINIFile(Path.Combine(folder, "b.ini"))
        ' Groups are written with a blank line between them, and each entry as name=value without
        ' spaces.
        Assert.Equal({"[LICENCE]", "LICENCE2=x", "", "[MAIN]", "KEY=a=b", "ALONE=", "OTHER=1"}, File.ReadAllLines(Path.Combine(folder, "b.ini")))
        ' A name alone before any group is kept like a name with a value, and the rest is read.
        File.WriteAllText(Path.Combine(folder, "c.ini"), String.Join(vbCrLf, {"ORPHAN", "[MAIN]", "KEY=v"}))
        conf.Inizializza(folder, "c.ini", "sistema")
        ' A second Inizializza replaces the groups read before.
        Assert.Equal({"[UNKNOWN]", "[MAIN]"}, conf.Items.Select(Function(g) g.Gruppo).ToArray())
        Assert.Equal("v", conf.GetItem("[MAIN]", "KEY", "sistema").Valore)
        ' Instance is shared, so its items are cleared for later tests.
        conf.Items.Clear()
    End Sub

    <Fact>
    Public Sub EachOpenPutsTheProjectFirstInTheRecentListOnce()
        Dim inis As String() = {"R1", "R2", "R3", "R4"}.Select(Function(n) Ui.CopyOfDefaults(n)).ToArray()
        Ui.Run(Sub(menu)
                   For Each ini As String In inis
                       Ui.DropFile(menu, ini)
                   Next
                   ' R2 is opened a second time.
                   Ui.DropFile(menu, inis(1))
                   Dim recent As RecentElementCollection = SerializazionSupport.Deserialize().recent
                   ' Recent1 to Recent3 hold R4, R3 and R2.
                   Assert.Equal({inis(3), inis(2), inis(1)}, {"Recent1", "Recent2", "Recent3"}.Select(Function(n) recent.GetItem(n).folder).ToArray())
                   ' The Open drop-down offers them, and its first item opens the first of the list.
                   Dim open As System.Windows.Forms.RibbonButton = CType(menu.ribbon.OrbDropDown.MenuItems(1), System.Windows.Forms.RibbonButton)
                   ' Item 1 of the drop-down opens R4.
                   open.DropDownItems(1).PerformClick()
                   Assert.Equal("vo-CE Tools - " & inis(3), menu.Text)
               End Sub)
    End Sub
End Class
