''' <summary>The project jobs of the orb menu, the command line and drag and drop.</summary>
Public Class ProjectTests

    ''' <summary>
    ''' Picks an orb menu item by position. The tests below use 0 for New, 1 for Open, 2 for Save, 3
    ''' for Save as and 4 for Close, so reordering the orb menu breaks every one of them.
    ''' </summary>
    Private Shared Function Orb(ByVal menu As RibbonMenu, ByVal index As Integer) As System.Windows.Forms.RibbonItem
        Return menu.ribbon.OrbDropDown.MenuItems(index)
    End Function

    <Fact>
    Public Sub NewCreatesTheProjectFromTheLanguageDefaultsAndOpensIt()
        ' The folder is deleted first so the name is free. A folder of that name would make the
        ' dialog refuse it as an existing project, as the next test shows.
        Dim folder As String = Path.Combine(Ui.Documents, "vo-CE Tools", "My vo-CE installations", "NewPlant")
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Dim ini As String = Path.Combine(folder, "vo-CE.ini")
        Ui.Run(Sub(menu)
                   Ui.OnDialog(Of NewProject)(Sub(f)
                                                  f.PrjNameTxt.Text = "NewPlant"
                                                  Ui.Click(f.CreateBut)
                                              End Sub)
                   Orb(menu, 0).PerformClick()
                   Assert.Empty(Ui.Messages)
                   ' The grammar only has to exist. The compiled .lcf also has to have content, so
                   ' an empty file fails the second check.
                   Assert.True(File.Exists(Path.Combine(folder, "default_eng.bnf")))
                   Assert.True(New FileInfo(Path.Combine(folder, "default_eng.lcf")).Length > 0)
                   Assert.True(RibbonMenu.PrjOpened)
                   Assert.True(RibbonMenu.FormMainSetup.Visible)
                   ' 80 is the volume of the language defaults. The other project tests change
                   ' this same VOLUME=80 line in their copies.
                   Assert.Equal("80", RibbonMenu.FormMainSetup.TextVolume.Text)
                   ' The title is the product name, a spaced hyphen, and then the full path of the
                   ' project's vo-CE.ini.
                   Assert.Equal("vo-CE Tools - " & ini, menu.Text)
                   ' The new project heads the recent list, in the file and in the Open drop-down.
                   Assert.Equal(ini, SerializazionSupport.Deserialize().recent.GetItem("Recent1").folder)
                   ' Item 1 of the Open drop-down is expected to be the first recent entry, and
                   ' its tool tip carries the ini path.
                   Assert.Equal(ini, CType(Orb(menu, 1), System.Windows.Forms.RibbonButton).DropDownItems(1).ToolTip)
               End Sub)
        ' This is read after the run has ended, so it checks what reached the disk: the language
        ' key TLW holds ENG.
        Assert.Equal("ENG", Ui.IniValue(ini, "TLW"))
    End Sub

    <Fact>
    Public Sub NewRefusesAnEmptyNameAndAnExistingFolder()
        ' A project folder named Taken is made beforehand so that the second Create hits an
        ' existing folder.
        Ui.CopyOfDefaults("Taken")
        Ui.Run(Sub(menu)
                   Ui.OnDialog(Of NewProject)(Sub(f)
                                                  ' The first Create runs with the name box untouched
                                                  ' and gives the empty-name message. The second, with
                                                  ' Taken, gives the existing-folder one. Cancel then
                                                  ' closes the dialog so the orb click can return.
                                                  Ui.Click(f.CreateBut)
                                                  f.PrjNameTxt.Text = "Taken"
                                                  Ui.Click(f.CreateBut)
                                                  Ui.Click(f.CancelBut)
                                              End Sub)
                   Orb(menu, 0).PerformClick()
                   ' Exactly these two messages must appear, in this order, and no project may be
                   ' opened.
                   Assert.Equal({"Enter a project name.", "A project with this name already exists."}, Ui.Messages.ToArray())
                   Assert.False(RibbonMenu.PrjOpened)
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenRefusesOtherFilesAndOpensTheIni()
        ' An .ini of another name beside the folder's vo-CE.ini is read under its own name.
        Dim project As String = Ui.CopyOfDefaults("OpenPlant")
        ' north.ini sits in the same folder as the copied defaults, with VOLUME changed from 80 to
        ' 21. The volume shown later therefore proves which file was read.
        Dim ini As String = Path.Combine(Path.GetDirectoryName(project), "north.ini")
        File.WriteAllText(ini, File.ReadAllText(project).Replace("VOLUME=80", "VOLUME=21"))
        Ui.Run(Sub(menu)
                   Ui.OnDialog(Of OpenProject)(Sub(f)
                                                   f.ExpTree.ExpandANode(Path.GetDirectoryName(ini))
                                                   ' The .bnf is double-clicked first and must be
                                                   ' refused with one message. The dialog stays open,
                                                   ' and the double-click on north.ini then opens the
                                                   ' project.
                                                   For Each name As String In {"default_eng.bnf", "north.ini"}
                                                       ' The selection is cleared on each pass so that only
                                                       ' the item named is selected when the double-click
                                                       ' is raised.
                                                       f.lv1.SelectedItems.Clear()
                                                       f.lv1.Items.Cast(Of ListViewItem).First(Function(i) i.Text = name).Selected = True
                                                       Ui.Raise(f.lv1, "OnDoubleClick", EventArgs.Empty)
                                                   Next
                                               End Sub)
                   Orb(menu, 1).PerformClick()
                   Assert.Single(Ui.Messages)
                   Assert.StartsWith("Unable to open file", Ui.Messages(0))
                   Assert.True(RibbonMenu.PrjOpened)
                   Assert.Equal("21", RibbonMenu.FormMainSetup.TextVolume.Text)
                   ' The title carries north.ini, not vo-CE.ini, so the file is opened under its
                   ' own name.
                   Assert.Equal("vo-CE Tools - " & ini, menu.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesTheEditedValuesAndClearsTheStar()
        Dim ini As String = Ui.CopyOfDefaults("SavePlant")
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, ini)
                   Assert.True(RibbonMenu.PrjOpened)
                   ' Changing the volume from 80 to 75 makes the project unsaved.
                   RibbonMenu.FormMainSetup.TextVolume.Text = "75"
                   ' A title set elsewhere (the log view's On line sets its own) comes back as the mouse moves on the ribbon.
                   menu.Text = "vo-CE Tools"
                   ' A mouse move at 5,5 on the ribbon restores the project title, which must now
                   ' end in the unsaved star.
                   Ui.Raise(menu.ribbon, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
                   Assert.EndsWith("*", menu.Text)
                   ' Save must remove the star, and the ini then holds 75.
                   Orb(menu, 2).PerformClick()
                   Assert.False(menu.Text.EndsWith("*"))
               End Sub)
        Assert.Equal("75", Ui.IniValue(ini, "VOLUME"))
    End Sub

    ''' <summary>Save as, choosing in the dialog the folder and the name of the path given.</summary>
    Private Shared Sub SaveAs(ByVal menu As RibbonMenu, ByVal copy As String)
        ' The tree is expanded to the parent folder of the path given, and its last segment
        ' becomes the project name. Save as then writes the project into a folder of that name.
        Ui.OnDialog(Of SaveProject)(Sub(f)
                                        f.ExpTree.ExpandANode(Path.GetDirectoryName(copy))
                                        f.PrjNameTxt.Text = Path.GetFileName(copy)
                                        Ui.Click(f.SaveBut)
                                    End Sub)
        Orb(menu, 3).PerformClick()
    End Sub

    <Fact>
    Public Sub SaveAsWritesTheProjectIntoANewFolderWithItsFiles()
        Dim ini As String = Ui.CopyOfDefaults("FirstPlant")
        ' The copy is a sibling of the project's folder. Two GetDirectoryName steps go from the
        ' ini up to the folder that holds the projects, so for a/FirstPlant/vo-CE.ini the copy is
        ' a/SecondPlant.
        Dim copy As String = Path.Combine(Path.GetDirectoryName(Path.GetDirectoryName(ini)), "SecondPlant")
        If Directory.Exists(copy) Then Directory.Delete(copy, True)
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, ini)
                   ' RATE is changed to 60 before the save as. The new project gets 60, while the
                   ' original, which is never saved, keeps its 50.
                   RibbonMenu.FormMainSetup.TextRate.Text = "60"
                   SaveAs(menu, copy)
                   Assert.Empty(Ui.Messages)
                   Assert.Equal("vo-CE Tools - " & Path.Combine(copy, "vo-CE.ini"), menu.Text)
               End Sub)
        Assert.Equal("60", Ui.IniValue(Path.Combine(copy, "vo-CE.ini"), "RATE"))
        Assert.True(File.Exists(Path.Combine(copy, "default_eng.bnf")))
        Assert.Equal("50", Ui.IniValue(ini, "RATE"))
    End Sub

    <Fact>
    Public Sub SaveAsThatFailsLeavesTheProjectWhereItWas()
        Dim ini As String = Ui.CopyOfDefaults("StayPlant")
        ' StayCopy is made as a plain file, so no folder of that name can be created there.
        Dim copy As String = Path.Combine(Path.GetDirectoryName(Path.GetDirectoryName(ini)), "StayCopy")
        ' A file of the name chosen stands where the new folder would be made.
        File.WriteAllText(copy, "")
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, ini)
                   ' The title is kept to prove that a failed save as leaves the open project
                   ' unchanged.
                   Dim title As String = menu.Text
                   RibbonMenu.FormMainSetup.TextRate.Text = "60"
                   SaveAs(menu, copy)
                   ' Save after the failed save as must write the original ini, which ends up with
                   ' RATE 60.
                   Orb(menu, 2).PerformClick()
                   Assert.Single(Ui.Messages)
                   ' Only one message is expected, the save as error. The Save that follows adds
                   ' none.
                   Assert.StartsWith("Error saving project. ", Ui.Messages(0))
                   Assert.Equal(title, menu.Text)
               End Sub)
        Assert.Equal("60", Ui.IniValue(ini, "RATE"))
    End Sub

    <Fact>
    Public Sub CloseWithUnsavedChangesAsksAndNoKeepsTheProjectOpen()
        Dim ini As String = Ui.CopyOfDefaults("ClosePlant")
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, ini)
                   RibbonMenu.FormMainSetup.TextVolume.Text = "20"
                   ' No to the unsaved prompt keeps the project open. The second Close, answered
                   ' Yes, closes it without writing, since the ini still holds VOLUME 80.
                   Ui.Answers.Enqueue("No")
                   Orb(menu, 4).PerformClick()
                   Assert.True(RibbonMenu.PrjOpened)
                   Ui.Answers.Enqueue("Yes")
                   Orb(menu, 4).PerformClick()
                   Assert.False(RibbonMenu.PrjOpened)
                   Assert.Equal("vo-CE Tools", menu.Text)
                   ' Each Close asks once, which gives two messages.
                   Assert.Equal(2, Ui.Messages.Count)
                   Assert.Contains("is not saved", Ui.Messages(0))
               End Sub)
        Assert.Equal("80", Ui.IniValue(ini, "VOLUME"))
    End Sub

    <Fact>
    Public Sub AnIniGivenOnTheCommandLineOpensThatProject()
        Dim ini As String = Ui.CopyOfDefaults("LinePlant")
        ' The program runs as a separate process under mono, with the ini path as its only
        ' argument. Both the program path and the ini path are quoted so spaces in them survive.
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(Application.StartupPath, "nordeRen.exe") & """ """ & ini & """") With {.UseShellExecute = False}
        Using p As Process = Process.Start(start)
            Try
                ' The loop polls every 300 ms, for at most 30 seconds, until the Recent1 entry in
                ' description.xml names the ini. An IOException, raised while the program holds
                ' the file, is ignored and the loop tries again.
                Dim fine As DateTime = DateTime.Now.AddSeconds(30)
                Dim recent As String = ""
                While recent <> ini AndAlso DateTime.Now < fine
                    Threading.Thread.Sleep(300)
                    Try
                        recent = XDocument.Load(Path.Combine(Ui.Documents, "vo-CE Tools", "database", "description.xml")).Descendants("RecentElement") _
                                 .First(Function(r) r.Attribute("name").Value = "Recent1").Element("folder").Value
                    Catch ex As IOException
                    End Try
                End While
                Assert.Equal(ini, recent)
            Finally
                ' Kill sits in Finally so a failed assertion does not leave the program running.
                p.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ExitAndClosingTheWindowAskFirstAndCancelOrNoKeepTheProject()
        Dim ini As String = Ui.CopyOfDefaults("ExitPlant")
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, ini)
                   RibbonMenu.FormMainSetup.TextVolume.Text = "20"
                   ' Cancel on the first option item (Exit) and No on closing the window must both
                   ' keep the project open and the window visible. Each asks once, which gives two
                   ' messages.
                   Ui.Answers.Enqueue("Cancel")
                   menu.ribbon.OrbDropDown.OptionItems(0).PerformClick()
                   Ui.Answers.Enqueue("No")
                   menu.Close()
                   Assert.Equal(2, Ui.Messages.Count)
                   Assert.True(RibbonMenu.PrjOpened)
                   Assert.True(menu.Visible)
               End Sub)
    End Sub
End Class
