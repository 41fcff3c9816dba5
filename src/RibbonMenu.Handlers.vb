' Prepares the user's data folder under My Documents, then builds the main ribbon window and
' routes its buttons and tabs to the forms hosted in Panel1. On load it copies the databases and
' description.xml from the startup folder when they are missing, registers and hosts the child
' forms, fills the recent-project buttons, and opens a .log or .ini passed on the command line.
' Project commands go to URM; on success the handlers enable the project buttons, clear
' StateChange and show the Manager tab. Tab changes and ActiveStateChange set the window title,
' adding "*" while StateChange is set, and edits on project forms raise it through
' cambiaStatoProgetto. Closing goes through URM.ClosePrj when a project is open, and the HTTP
' server is stopped before the application exits.
Imports System.ComponentModel
Imports System.IO

Partial Public Class RibbonMenu
    Inherits FormBase

    'vars

    Private Sub RibbonMenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Load the black profile 
        Dim colorTable As RibbonProfesionalRendererColorTableBlack = New RibbonProfesionalRendererColorTableBlack
        ' The renderer must be cast to RibbonProfessionalRenderer to reach ColorTable; this line
        ' sits outside the Try below, so an InvalidCastException here is not caught by this
        ' method.
        CType(ribbon.Renderer(), System.Windows.Forms.RibbonProfessionalRenderer).ColorTable = colorTable

        ' Catches any failure in the setup below and reports it with its message; the command-line
        ' Try further down still runs afterwards.
        Try
            'Load Splash screen
            SplashScreen.ShowDialog()
            'mi creo le directories
            mPathData = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "vo-CE Tools\database")
            mPathNordeRen = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "vo-CE Tools\database\vo-CE.mdb")
            mPathVoCEip = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "vo-CE Tools\database\vo-CEip.mdb")
            mPathVoCEdb = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "vo-CE Tools\database\vo-CEdb.mdb")
            mPathXML = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "vo-CE Tools\database\description.xml")
            mPathNordeRenInstallations = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "vo-CE Tools\My vo-CE installations")
            ' Each "|DataDirectory|" token in the saved connection strings is replaced with the My
            ' Documents path, so the strings resolve against the same root as the file paths
            ' above.
            mConnNordeRen = My.Settings.ConnNordeRen.Replace("|DataDirectory|", My.Computer.FileSystem.SpecialDirectories.MyDocuments)
            mConnVoCEip = My.Settings.ConnVoCEip.Replace("|DataDirectory|", My.Computer.FileSystem.SpecialDirectories.MyDocuments)
            mConnVoCEdb = My.Settings.ConnVoCEdb.Replace("|DataDirectory|", My.Computer.FileSystem.SpecialDirectories.MyDocuments)
            ' Collects the paths still missing after the copy step, each on its own line; it stays
            ' empty when all four files exist.
            Dim lMessage As String = ""
            Dim mPathStartup As String = Application.StartupPath
            'Create the data' folder if it does not exist in User My Document
            Try
                ' CreateDirectory builds every missing level, so "vo-CE Tools" is made together
                ' with "database".
                If Not Directory.Exists(mPathData) Then
                    Directory.CreateDirectory(mPathData)
                End If
            Catch
                ' The message names the exact path that failed, and ExitNordeRen is asked to close
                ' the program.
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Vo-CE Tools can not create the directory " & vbCrLf & mPathData)
                ExitNordeRen(sender, e)
            End Try
            Try
                ' Has its own Try, separate from the database folder, so a failure reports the
                ' right path.
                If Not Directory.Exists(mPathNordeRenInstallations) Then
                    Directory.CreateDirectory(mPathNordeRenInstallations)
                End If
            Catch
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Vo-CE Tools can not create the directory " & vbCrLf & mPathNordeRenInstallations)
                ExitNordeRen(sender, e)
            End Try
            'Copy vo-ce Files
            Try
                ' A file is copied only when absent, so a user's edited copy is never overwritten
                ' by the one from the install folder.
                If Not File.Exists(mPathNordeRen) Then
                    File.Copy(Path.Combine(mPathStartup, "vo-CE.mdb"), mPathNordeRen)
                End If
                If Not File.Exists(mPathVoCEip) Then
                    File.Copy(Path.Combine(mPathStartup, "vo-CEip.mdb"), mPathVoCEip)
                End If
                If Not File.Exists(mPathVoCEdb) Then
                    File.Copy(Path.Combine(mPathStartup, "vo-CEdb.mdb"), mPathVoCEdb)
                End If
                If Not File.Exists(mPathXML) Then
                    File.Copy(Path.Combine(mPathStartup, "description.xml"), mPathXML)
                End If
            Catch ex As Exception
                'stop Enter stack code to continue
            End Try
            'Managing Error messages
            If Not File.Exists(mPathNordeRen) Then
                ' The copy failure above is swallowed; these existence checks catch its effect
                ' instead, so a missing source file shows up as a missing target path in the
                ' message.
                lMessage = lMessage & vbCrLf & mPathNordeRen
            End If
            If Not File.Exists(mPathVoCEip) Then
                lMessage = lMessage & vbCrLf & mPathVoCEip
            End If
            If Not File.Exists(mPathVoCEdb) Then
                lMessage = lMessage & vbCrLf & mPathVoCEdb
            End If
            If Not File.Exists(mPathXML) Then
                lMessage = lMessage & vbCrLf & mPathXML
            End If

            ' Example: if only vo-CEip.mdb and description.xml are missing, lMessage is a line
            ' break, the vo-CEip.mdb path, another line break and the description.xml path, so
            ' each path prints on its own line after the heading.
            If Not String.IsNullOrEmpty(lMessage) Then
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Vo-CE Tools can not copy its system database." + vbCrLf + "Error saving the following files: " & lMessage)
                ExitNordeRen(sender, e)
            End If

            'Disable All Button
            EnableDisableButton(False)
            'Initialize stuff
            Utility.Initialize()
            'Add Form To the Managed Array
            mForms.Add(mFormMainSetup)

            mForms.Add(mFormGrammar)
            mForms.Add(mFormNetwork)
            mForms.Add(mFormLanguage)
            mForms.Add(mFormLanguageUser)
            mForms.Add(mFormLanguageVoip)
            mForms.Add(mFormLanguageTrain)
            mForms.Add(mFormRemapping)
            mForms.Add(mFormRegex)
            mForms.Add(mFormLicence)
            mForms.Add(mFormBNF)
            ' The loop runs over mForms as it stands at this point, so only the forms added above
            ' get their edits wired to cambiaStatoProgetto; the server, log and supervisor forms
            ' are added after it and never mark the project as changed.
            For Each forminiz As Form In mForms
                InitCambiaStatoProgetto(forminiz, e)
            Next
            'Add Server Form To the Managed Array
            mForms.Add(mFormServer)
            mForms.Add(mFormServerRDP)
            mForms.Add(mFormServerHTTP)
            'Add ViewLog Form To the Managed Array
            mForms.Add(mFormViewLog)
            mForms.Add(mFormLogAcquire)
            mForms.Add(mFormIPDevLogAcq)
            mForms.Add(mFormManage)
            mForms.Add(mFormListener)
            mForms.Add(mFormMessenger)
            mForms.Add(mFormStoreSoundSamples)
            mForms.Add(mFormIPDevMes)
            mForms.Add(mFormIPDevStoSouSam)

            'Setup connection system form
            mFormMainSetup.TopLevel = False
            ' TopLevel must be False before a form can be added to Panel1's Controls; WinForms
            ' raises an ArgumentException for a top-level form. Each form then lives inside the
            ' panel and is shown with Show and BringToFront.
            Panel1.Controls.Add(mFormMainSetup)
            'Setup grammar system form
            mFormGrammar.TopLevel = False
            Panel1.Controls.Add(mFormGrammar)
            'Setup network system form
            mFormNetwork.TopLevel = False
            Panel1.Controls.Add(mFormNetwork)
            'Setup language system form
            mFormLanguage.TopLevel = False
            Panel1.Controls.Add(mFormLanguage)
            'Setup language for user form
            mFormLanguageUser.TopLevel = False
            Panel1.Controls.Add(mFormLanguageUser)
            'Setup language for voip form
            mFormLanguageVoip.TopLevel = False
            Panel1.Controls.Add(mFormLanguageVoip)
            'Setup language for train form
            mFormLanguageTrain.TopLevel = False
            Panel1.Controls.Add(mFormLanguageTrain)
            'Setup remapping form
            mFormRemapping.TopLevel = False
            Panel1.Controls.Add(mFormRemapping)
            'Setup regex form
            FormRegex.TopLevel = False
            Panel1.Controls.Add(mFormRegex)
            'Setup licence form
            mFormLicence.TopLevel = False
            Panel1.Controls.Add(mFormLicence)
            'Setup bnf form
            mFormBNF.TopLevel = False
            Panel1.Controls.Add(mFormBNF)
            'Setup tcp connection form
            mFormServer.TopLevel = False
            ' The three server forms share the panel; which one appears depends on
            ' SerSettings.Protocollo, read in ribbon_ActiveTabChanged and ServerAttivo.
            Panel1.Controls.Add(mFormServer)
            'Setup RDP connection form
            mFormServerRDP.TopLevel = False
            Panel1.Controls.Add(mFormServerRDP)
            'Setup HTTP connection form
            mFormServerHTTP.TopLevel = False
            Panel1.Controls.Add(mFormServerHTTP)
            'Setup ViewLog form
            mFormViewLog.TopLevel = False
            Panel1.Controls.Add(mFormViewLog)
            'Setup LogAcquire form
            mFormLogAcquire.TopLevel = False
            Panel1.Controls.Add(mFormLogAcquire)
            'Setup iniDevices Log form
            mFormIPDevLogAcq.TopLevel = False
            Panel1.Controls.Add(mFormIPDevLogAcq)
            'Setup Listener form
            mFormListener.TopLevel = False
            Panel1.Controls.Add(mFormListener)
            'Setup Manage form
            mFormManage.TopLevel = False
            Panel1.Controls.Add(mFormManage)
            'Setup Messenger form
            mFormMessenger.TopLevel = False
            Panel1.Controls.Add(mFormMessenger)
            'Setup storesoundsamples form
            mFormStoreSoundSamples.TopLevel = False
            Panel1.Controls.Add(mFormStoreSoundSamples)
            'Setup IpDevices form
            mFormIPDevMes.TopLevel = False
            Panel1.Controls.Add(FormIPDevMes)
            'Setup IpDevices form
            mFormIPDevStoSouSam.TopLevel = False
            Panel1.Controls.Add(mFormIPDevStoSouSam)

            'carrico i file recenti nel menu
            refresh_rec()
        Catch ex As Exception
            ' The window still opens after this message, with whatever part of the setup finished
            ' before the failure.
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error loading vo-CE Tools." + vbCrLf + ex.Message)
        End Try

        ' Kept apart from the setup Try, so a bad command-line file and a setup failure each get
        ' their own message.
        Try
            'Verifico se ho un file da aprire in input
            mFilePrompt = Command()
            ' Command() returns the whole argument string, so quotes are stripped to turn a quoted
            ' path containing spaces into a plain path; two arguments would be read as one path.
            mFilePrompt = mFilePrompt.Replace("""", "")
            Dim fileExtension As String
            Dim special As Boolean
            fileExtension = ""
            If Not String.IsNullOrEmpty(mFilePrompt) Then
                fileExtension = Path.GetExtension(mFilePrompt)
                special = False
                ' GetExtension on "b.log.old" returns ".old", so the double extension is checked
                ' by hand on the last 8 characters. Example: "C:\a\b.log.old" is 14 long, and
                ' Substring(6, 8) gives ".log.old".
                If mFilePrompt.Length > 8 Then
                    If mFilePrompt.Substring((mFilePrompt.Length()) - 8, 8).ToLower = ".log.old" Then
                        special = True
                    End If
                End If
                If fileExtension.ToLower = ".log" Or special = True Then
                    ViewLog.FileName = mFilePrompt
                    ' Steps forward until the Log tab is active or the tab titled "Supervisor" is
                    ' reached, then back until Log is active, so Log is reached from either side
                    ' of the current tab.
                    While LogTab.Active = False And ribbon.ActiveTab.Text <> "Supervisor"
                        ribbon.ActivateNextTab()
                    End While
                    While LogTab.Active = False
                        ribbon.ActivatePreviousTab()
                    End While
                    ' FilePressed is False here because the name is already in ViewLog.FileName;
                    ' OpenLogBut_Click sets it True when the user picks the file.
                    ViewLog.FilePressed = False
                    FormViewLog.OpenLogFilePress()
                Else
                    If fileExtension.ToLower = ".ini" Then
                        While ManagerTab.Active = False
                            ribbon.ActivatePreviousTab()
                        End While
                        ' FileDos is raised only on this command-line route, before OpenPrj runs
                        ' the same steps as the Open button.
                        UtilityRibbonMenu.FileDos = True
                        OpenPrj(sender, e)
                    Else
                        NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Unable to open file " & mFilePrompt)
                        ' Any other extension, or none, is refused; Close raises FormClosing,
                        ' which goes to ExitVoCEX.
                        Me.Close()
                    End If
                End If
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error loading vo-CE Tools(log/ini)." + vbCrLf + ex.Message)
        End Try

    End Sub


    'Manage Open Project Files
    Private Sub OpenPrj(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenPrjBut.Click
        'Setto il TIPO DI OPERAZIONE
        OpenProject.OpenType = OpenProject.TipoApertura.IniFile
        'Nuovo Lancio del Progetto
        If URM.OpenPrj Then
            ' Only a successful open enables the project buttons, clears StateChange so the title
            ' has no "*", moves to the Manager tab and reloads the recent list. A cancelled or
            ' failed open leaves the window as it was.
            EnableDisableButton(True)
            StateChange = False
            ShowRightTab()
            refresh_rec()
        End If
    End Sub

    Private Sub CreatePrj(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewPrjBut.Click
        ' Follows the same success path as OpenPrj, but does not set OpenProject.OpenType first.
        If URM.CreatePrj Then
            EnableDisableButton(True)
            StateChange = False
            ShowRightTab()
            refresh_rec()
        End If
    End Sub

    Private Sub SavePrj(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePrjBut.Click
        ' The save bar shows only after URM.SavePrj succeeds; clearing StateChange and calling
        ' ActiveStateChange then removes the "*" from the title at once.
        If URM.SavePrj Then
            'Aggiorno selettivamente i files che esigono modifiche
            SaveBar.ShowDialog()
            StateChange = False
            ActiveStateChange(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' SaveProject is a shared dialog: SaveType is set to IniFile here, while SaveLogBut_Click sets
    ''' it to LogFile.
    ''' </summary>
    Private Sub SaveAsPrj(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsPrjBut.Click
        'Setto il TIPO DI OPERAZIONE
        SaveProject.SaveType = SaveProject.TipoSalvataggio.IniFile
        If URM.SaveAsPrj Then
            SaveBar.ShowDialog()
            StateChange = False
            ActiveStateChange(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' On a successful close, moves back to the Manager tab and disables every button that needs a
    ''' project.
    ''' </summary>
    Private Sub ClosePrj(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClosePrjBut.Click
        'chiudo il progetto in corso
        If URM.ClosePrj Then
            ShowRightTab()
            EnableDisableButton(False)
        End If
    End Sub

    ''' <summary>
    ''' Reached from the orb button and from setup failures in RibbonMenu_Load. With a project open
    ''' the program ends only if URM.ClosePrj returns True. Every exception is swallowed, so a
    ''' failed exit never throws back to the caller.
    ''' </summary>
    Private Sub ExitNordeRen(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ribbonOrbOptionButton1.Click
        'Chiudo il progetto in corso
        Try
            If PrjOpened Then
                If URM.ClosePrj Then ChiudiProgramma()
            Else
                ChiudiProgramma()
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Runs on every close of the window; setting e.Cancel when URM.ClosePrj returns False keeps
    ''' the window open. The CancelEventArgs signature binds because FormClosingEventArgs derives
    ''' from it.
    ''' </summary>
    Private Sub ExitVoCEX(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles Me.FormClosing
        Try
            If PrjOpened Then
                If URM.ClosePrj Then
                    ChiudiProgramma()
                Else
                    e.Cancel = True
                End If
            Else
                ChiudiProgramma()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stops the HTTP server before disposing of the window. The Application.Exit in Finally
    ''' repeats the call, so the exit happens even when StopHTTP or Dispose throws.
    ''' </summary>
    Private Sub ChiudiProgramma()
        'Close HTTP Server
        Try
            mFormServerHTTP.StopHTTP()
            Dispose()
            Application.Exit()
        Catch ex As Exception
            ' Do nothing
        Finally
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Rec holds full paths in the order refresh_rec filled the buttons, so button 1 uses
    ''' Rec.Item(0). An open project is closed first; if that close fails, the current project stays
    ''' open and the recent one is not loaded.
    ''' </summary>
    Private Sub RecentDoc1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenRecPrj1But.Click
        If Not String.IsNullOrEmpty(Rec.Item(0)) Then
            If Not PrjOpened Then
                If URM.OpenRecPrj(Rec.Item(0)) Then
                    StateChange = False
                    ShowRightTab()
                    EnableDisableButton(True)
                End If
            Else
                If URM.ClosePrj Then
                    If URM.OpenRecPrj(Rec.Item(0)) Then
                        StateChange = False
                        ShowRightTab()
                        EnableDisableButton(True)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as RecentDoc1 for the second slot, then clears StateChange and refreshes the title
    ''' whether or not the open succeeded.
    ''' </summary>
    Private Sub RecentDoc2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenRecPrj2But.Click
        If Not String.IsNullOrEmpty(Rec.Item(1)) Then
            If Not PrjOpened Then
                If URM.OpenRecPrj(Rec.Item(1)) Then
                    StateChange = False
                    ShowRightTab()
                    EnableDisableButton(True)
                End If
            Else
                If URM.ClosePrj Then
                    If URM.OpenRecPrj(Rec.Item(1)) Then
                        StateChange = False
                        ShowRightTab()
                        EnableDisableButton(True)
                    End If
                End If
            End If
            StateChange = False
            ActiveStateChange(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Same as RecentDoc2 for the third slot, using Rec.Item(2).
    ''' </summary>
    Private Sub RecentDoc3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenRecPrj3But.Click
        If Not String.IsNullOrEmpty(Rec.Item(2)) Then
            If Not PrjOpened Then
                If URM.OpenRecPrj(Rec.Item(2)) Then
                    StateChange = False
                    ShowRightTab()
                    EnableDisableButton(True)
                End If
            Else
                If URM.ClosePrj Then
                    If URM.OpenRecPrj(Rec.Item(2)) Then
                        StateChange = False
                        ShowRightTab()
                        EnableDisableButton(True)
                    End If
                End If
            End If
            StateChange = False
            ActiveStateChange(sender, e)
        End If
    End Sub

    Sub refresh_rec()
        Dim i As Integer
        Dim item1 As New RecentElement
        Dim item2 As New RecentElement
        Dim item3 As New RecentElement
        Dim name As String
        Dim str As New ArrayList
        Dim n1 As Integer
        Dim n2 As Integer
        Dim prj As String
        Dim n3 As Integer

        ' If reading the settings fails, the generic message shows and the disabling loop at the
        ' end does not run, so the buttons keep empty text and stay enabled.
        Try
            ' The list is rebuilt from the file each time a project is created or opened.
            itemFold.Clear()
            Rec.Clear()
            ' Each button is reset to empty and enabled first; the empty Text is what the slot
            ' search below uses to find the next free button.
            For Each recente As System.Windows.Forms.RibbonButton In {OpenRecPrj1But, OpenRecPrj2But, OpenRecPrj3But}
                recente.Text = Nothing
                recente.Enabled = True
            Next
            ' The three entries are read afresh from the serialized settings under the keys
            ' Recent1 to Recent3. Each folder value holds a full file path, since it is tested
            ' with File.Exists and split into directory and file name.
            dscobj = SerializazionSupport.Deserialize()
            item1 = dscobj.recent.GetItem("Recent1")
            item2 = dscobj.recent.GetItem("Recent2")
            item3 = dscobj.recent.GetItem("Recent3")

            itemFold.Add(item1.folder)
            itemFold.Add(item2.folder)
            itemFold.Add(item3.folder)

            str.Add(OpenRecPrj1But)
            str.Add(OpenRecPrj2But)
            str.Add(OpenRecPrj3But)

            For n1 = 0 To 2
                ' Empty entries and files that no longer exist are skipped, and later entries move
                ' up to the first free button. Example: if Recent1's file was deleted, Recent2
                ' goes on button 1, Recent3 on button 2, and button 3 ends up disabled.
                If Not String.IsNullOrEmpty(itemFold.Item(n1)) And File.Exists(itemFold.Item(n1)) Then
                    For n2 = 0 To 2
                        If String.IsNullOrEmpty(str.Item(n2).text) Then
                            name = Path.GetFileName(itemFold.Item(n1))
                            prj = Path.GetDirectoryName(itemFold.Item(n1))
                            ' prj becomes the last folder name. For
                            ' "C:\Work\Plant\Line1\vo-CE.ini" the directory is
                            ' "C:\Work\Plant\Line1", LastIndexOf gives 13, and Substring(14, 5) is
                            ' "Line1".
                            i = prj.LastIndexOf("\")
                            prj = prj.Substring(i + 1, prj.Length - i - 1)

                            ' A path with a single backslash, such as "C:\vo-CE.ini", is shown
                            ' whole; any deeper path is shortened to drive, "...", last folder and
                            ' file name, for example "C:\...\Line1\vo-CE.ini".
                            If itemFold.Item(n1).LastIndexOf("\") = itemFold.Item(n1).IndexOf("\") Then
                                str.Item(n2).Text = itemFold.Item(n1)
                            Else
                                str.Item(n2).Text = itemFold.Item(n1).Substring(0, 3) & "...\" & prj & "\" & name
                            End If

                            ' The tooltip carries the full path, since the button label may be
                            ' shortened.
                            str.Item(n2).ToolTip = itemFold.Item(n1).ToString()
                            str.Item(n2).ToolTipTitle = itemFold.Item(n1).ToString()
                            ' Rec is filled in the same order as the buttons, which RecentDoc1 to
                            ' RecentDoc3 rely on by index.
                            Rec.Add(itemFold.Item(n1))
                            Exit For
                        End If
                    Next
                End If
            Next

            ' Slots left without text are disabled so an empty recent button cannot be clicked.
            For n3 = 0 To 2
                If String.IsNullOrEmpty(str.Item(n3).Text) Then
                    str.Item(n3).enabled = False
                End If
            Next
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error initializing xml settings (Menu)")
        End Try

    End Sub

    ''' <summary>
    ''' Steps backward one tab at a time until ManagerTab is active; called after a project is
    ''' opened, created or closed.
    ''' </summary>
    Sub ShowRightTab()
        While ManagerTab.Active = False
            ribbon.ActivatePreviousTab()
        End While
    End Sub

    'permete il setting dell'active 
    Private Sub ribbon_ActiveTabChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ribbon.ActiveTabChanged
        'Manage Forms
        If mPrjOpened Then
            ' With a project open, each project tab brings its main form to the front of Panel1,
            ' and the title gets "*" while StateChange is set.
            If ManagerTab.Active Then
                'mostro questa form
                mFormMainSetup.Show()
                mFormMainSetup.BringToFront()
                If Not StateChange Then
                    Me.Text = UtilityRibbonMenu.Title
                Else
                    Me.Text = UtilityRibbonMenu.Title + "*"
                End If
            ElseIf TrainingTab.Active Then
                'mostro questa form
                mFormManage.Show()
                mFormManage.BringToFront()
                If Not StateChange Then
                    Me.Text = UtilityRibbonMenu.Title
                Else
                    Me.Text = UtilityRibbonMenu.Title + "*"
                End If

            ElseIf SupervisorTab.Active Then
                mFormMessenger.Show()
                mFormMessenger.BringToFront()
                ' CheckModify runs on the device list before it is shown and raised above the
                ' messenger form, the same order MostraConDispositivi uses.
                mFormIPDevMes.CheckModify()
                mFormIPDevMes.Show()
                mFormIPDevMes.BringToFront()

                If Not StateChange Then
                    Me.Text = UtilityRibbonMenu.Title
                Else
                    Me.Text = UtilityRibbonMenu.Title + "*"
                End If
            End If
        Else
            ' With no project, the server and log forms are hidden first; the Log and Interface
            ' checks below can show one of them again, because those tabs work without a project.
            mFormServer.Visible = False
            mFormServerRDP.Visible = False
            mFormServerHTTP.Visible = False
            mFormViewLog.Visible = False
            mFormLogAcquire.Visible = False
            mFormIPDevLogAcq.Visible = False
            Me.Text = "vo-CE Tools"
        End If
        ' Runs whether or not a project is open; the title names the open log file when there is
        ' one.
        If LogTab.Active Then
            mFormViewLog.Show()
            mFormViewLog.BringToFront()
            If String.IsNullOrEmpty(ViewLog.NomeLogFile) Then
                Me.Text = "vo-CE Tools"
            Else
                Me.Text = "vo-CE Tools" & " - " & ViewLog.NomeLogFile
            End If
        End If
        If InterfaceTab.Active Then
            ' A Protocollo of 2 shows mFormServerHTTP, 3 shows mFormServerRDP, and any other value
            ' shows mFormServer, the same rule ServerAttivo uses.
            If SerSettings.Protocollo = 2 Then
                mFormServerHTTP.Show()
                mFormServerHTTP.BringToFront()
            Else
                If SerSettings.Protocollo = 3 Then
                    mFormServerRDP.Show()
                    mFormServerRDP.BringToFront()
                Else
                    mFormServer.Show()
                    mFormServer.BringToFront()
                End If
            End If
            Me.Text = "vo-CE Tools"
            ' All three server forms receive Configurazione.Instance, not only the one shown, so
            ' each holds the same configuration whichever one appears later.
            mFormServer.setINI(Configurazione.Instance)
            mFormServerHTTP.setINI(Configurazione.Instance)
            mFormServerRDP.setINI(Configurazione.Instance)
        End If
    End Sub


    ''' <summary>A click or a move of the mouse on the ribbon brings the title up to date with the project's state.</summary>
    Private Sub ribbon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ribbon.Click, ribbon.MouseMove
        ActiveStateChange(sender, e)
    End Sub

    'Alla variazione dei Tab devo riposizionare i comandi
    Public Shared Sub ActiveStateChange(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Being Shared, it acts on the default instance My.Forms.RibbonMenu and only sets the
        ' title, without showing any form. With a project open and the Log or Interface tab
        ' active, the title is left as it is.
        If My.Forms.RibbonMenu.mPrjOpened Then
            If My.Forms.RibbonMenu.ManagerTab.Active Or My.Forms.RibbonMenu.TrainingTab.Active Or My.Forms.RibbonMenu.SupervisorTab.Active Then
                If Not StateChange Then
                    My.Forms.RibbonMenu.Text = UtilityRibbonMenu.Title
                Else
                    My.Forms.RibbonMenu.Text = UtilityRibbonMenu.Title + "*"
                End If
            End If
        Else
            If My.Forms.RibbonMenu.LogTab.Active Then
                If String.IsNullOrEmpty(ViewLog.NomeLogFile) Then
                    My.Forms.RibbonMenu.Text = "vo-CE Tools"
                Else
                    My.Forms.RibbonMenu.Text = "vo-CE Tools" & " - " & ViewLog.NomeLogFile
                End If
            Else
                My.Forms.RibbonMenu.Text = "vo-CE Tools"
            End If
        End If
    End Sub

End Class

Partial Public Class RibbonMenu

    ''' <summary>
    ''' Enables the buttons that need an open project, or disables them when none is open. The Log
    ''' tab and the interface server work without a project.
    ''' </summary>
    Public Sub EnableDisableButton(ByVal abilita As Boolean)
        ' A new button that needs a project must be added to this array, or it will stay enabled
        ' while no project is open.
        For Each bottone As System.Windows.Forms.RibbonItem In New System.Windows.Forms.RibbonItem() {
                SavePrjBut, SaveAsPrjBut, ClosePrjBut,
                MainBut, GrammarBut, NetworkBut, nordeRenBut, UserBut, TrainingBut, RemappingBut, RegexBut, LicencesBut, BNFBut,
                MasksBut, ProManaBut, TServerBut, TStartBut, TStopBut, TSettingsBut, MessengerBut, AudioSampBut}
            bottone.Enabled = abilita
        Next
    End Sub

    ''' <summary>
    ''' Joins the change events of a project form's bound controls (Tag "[GROUP]|NAME") to
    ''' cambiaStatoProgetto, so that an edit puts the "*" in the title.
    ''' </summary>
    Public Sub InitCambiaStatoProgetto(ByVal form As Form, ByVal e As System.EventArgs)
        ' Only the form's direct child controls are scanned, so tagged controls inside panels or
        ' group boxes are not wired. A CheckBox uses CheckedChanged because ticking it does not
        ' change Text. Handlers are added on every call, so calling this twice for a form would
        ' run cambiaStatoProgetto twice per edit.
        For Each c As Control In form.Controls
            If c.Tag IsNot Nothing AndAlso c.Tag.ToString.Contains("|") AndAlso Not TypeOf c Is Label Then
                If TypeOf c Is CheckBox Then
                    AddHandler CType(c, CheckBox).CheckedChanged, AddressOf cambiaStatoProgetto
                Else
                    AddHandler c.TextChanged, AddressOf cambiaStatoProgetto
                End If
            End If
        Next
    End Sub

    ''' <summary>The Manager tab's buttons show their project form in front in Panel1.</summary>
    Private Sub ManagerBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainBut.Click, GrammarBut.Click,
            NetworkBut.Click, nordeRenBut.Click, UserBut.Click, TrainingBut.Click, RemappingBut.Click, RegexBut.Click, LicencesBut.Click, BNFBut.Click
        ' Does nothing without a project. A button listed in Handles but missing from this map
        ' makes forms(sender) throw KeyNotFoundException.
        If Not mPrjOpened Then Exit Sub
        Dim forms As New Dictionary(Of Object, Form) From {
            {MainBut, mFormMainSetup}, {GrammarBut, mFormGrammar}, {NetworkBut, mFormNetwork}, {nordeRenBut, mFormLanguage},
            {UserBut, mFormLanguageUser}, {TrainingBut, mFormLanguageTrain}, {RemappingBut, mFormRemapping}, {RegexBut, mFormRegex},
            {LicencesBut, mFormLicence}, {BNFBut, mFormBNF}}
        forms(sender).Show()
        forms(sender).BringToFront()
    End Sub

    ''' <summary>A .ini or .log dropped on the ribbon or on the panel opens as one dropped on the window.</summary>
    Private Sub Ribbon_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles ribbon.DragEnter, Panel1.DragEnter
        Form_DragEnter(sender, e)
    End Sub

    Private Sub Ribbon_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles ribbon.DragDrop, Panel1.DragDrop
        Form_DragDrop(sender, e)
    End Sub

#Region "Log tab"
    Private Sub OpenLogBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenLogBut.Click
        ' OpenType is switched to LogFile for the shared dialog, and FilePressed True marks a file
        ' the user picks here, unlike the command-line route in RibbonMenu_Load.
        OpenProject.OpenType = OpenProject.TipoApertura.LogFile
        ViewLog.FilePressed = True
        mFormViewLog.OpenLogFilePress()
    End Sub

    Private Sub SimulationBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimulationBut.Click
        mFormViewLog.StartSimServer()
    End Sub

    Private Sub OnLineBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OnLineBut.Click
        mFormViewLog.StartOnLineServer()
    End Sub

    ''' <summary>Saves the received bytes as a .log file; with "clear stream" ticked they start afresh.</summary>
    Private Sub SaveLogBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveBut.Click
        SaveProject.SaveType = SaveProject.TipoSalvataggio.LogFile
        SaveProject.ShowDialog()
        ' An empty OutDir means the dialog returned no path, so nothing is written. Only after
        ' writing does CleanStream clear TotalBytes, so the next save starts from new data.
        If SaveProject.OutDir = "" Then Exit Sub
        ViewLog.WriteLog(SaveProject.OutDir)
        If SaveProject.CleanStream Then ViewLog.TotalBytes = Nothing
    End Sub

    Private Sub CleanBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CleanBut.Click
        ' Clears only the items in the displayed list.
        mFormViewLog.lstViewLog.Items.Clear()
    End Sub

    ''' <summary>A toggle's state shows on its button as the on or off image.</summary>
    Private Shared Function StatoImmagine(ByVal acceso As Boolean) As System.Drawing.Image
        ' True gives the onicon image and False gives the off image, for every toggle button in
        ' this class.
        Return If(acceso, My.Resources.onicon, My.Resources.off)
    End Function

    Private Sub ScrollListBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScrollListBut.Click
        ' The flag is flipped and the button image updated before chkScroll_Click is called.
        mFormViewLog.ScrollList = Not mFormViewLog.ScrollList
        ScrollListBut.SmallImage = StatoImmagine(mFormViewLog.ScrollList)
        mFormViewLog.chkScroll_Click(sender, e)
    End Sub

    ''' <summary>Shows Server and Client lines decoded as 5250 (EBCDIC), reloading an open file (On line has none).</summary>
    Private Sub EBCDICBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EBCDICBut.Click
        ' After the flip, an open log file is reopened with FilePressed False, which reuses
        ' ViewLog.FileName as on the command-line route.
        mFormViewLog.Check5250 = Not mFormViewLog.Check5250
        EBCDICBut.SmallImage = StatoImmagine(mFormViewLog.Check5250)
        If mFormViewLog.LogFileOpened AndAlso ViewLog.FileName <> "" Then
            ViewLog.FilePressed = False
            mFormViewLog.OpenLogFilePress()
        End If
    End Sub

    Private Sub GoToLineTxt_TextBoxTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GoToLineTxt.TextBoxTextChanged
        mFormViewLog.txtGoToItem_TextChanged(GoToLineTxt.TextBoxText)
    End Sub

    Private Sub SearchBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchBut.Click
        ' The search text is stored in ViewLog.TxtToSearch as well as passed to txtSearch.
        ViewLog.TxtToSearch = SearchTxt.TextBoxText
        mFormViewLog.txtSearch(SearchTxt.TextBoxText)
    End Sub

    ''' <summary>Flips the search direction; the arrow points the way the search goes.</summary>
    Private Sub UpDownBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpDownBut.Click
        mFormViewLog.SearchUp = Not mFormViewLog.SearchUp
        ' Each click rotates a fresh copy of the down arrow by 180 degrees when searching up and
        ' leaves it unrotated for down, so the image is rebuilt from scratch rather than turned
        ' from its current state.
        Dim freccia As System.Drawing.Image = CType(My.Resources.FrecciaGiu.Clone(), System.Drawing.Image)
        If mFormViewLog.SearchUp Then freccia.RotateFlip(System.Drawing.RotateFlipType.Rotate180FlipNone)
        UpDownBut.SmallImage = freccia
    End Sub

    Private Sub LSettingsBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LSettingsBut.Click
        mFormViewLog.OpenSettings()
    End Sub

    Private Sub PlayBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlayBut.Click
        mFormViewLog.cmdPlayItem()
    End Sub

    ''' <summary>With Reply on, each message the device sends plays the next Server line.</summary>
    Private Sub ReplyBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReplyBut.Click
        ViewLog.AutoLog = Not ViewLog.AutoLog
        ReplyBut.SmallImage = StatoImmagine(ViewLog.AutoLog)
    End Sub

    ''' <summary>Shows the log acquisition with its device list beside it.</summary>
    Private Sub LogAcquireBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LogAcquireBut.Click
        ' Unlike MostraConDispositivi, this has no project check, in line with the Log tab working
        ' without a project.
        mFormLogAcquire.Show()
        mFormLogAcquire.BringToFront()
        mFormIPDevLogAcq.CheckModify()
        mFormIPDevLogAcq.Show()
        mFormIPDevLogAcq.BringToFront()
    End Sub
#End Region

#Region "Supervisor tab"
    ''' <summary>Shows a sending form of the Supervisor tab with its device list beside it.</summary>
    Private Sub MostraConDispositivi(ByVal form As Form, ByVal dispositivi As IPDevices)
        ' Both forms need an open project. The device list gets CheckModify, is shown and is
        ' raised last, so it sits above the sending form.
        If Not mPrjOpened Then Exit Sub
        form.Show()
        form.BringToFront()
        dispositivi.CheckModify()
        dispositivi.Show()
        dispositivi.BringToFront()
    End Sub

    Private Sub MessengerBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MessengerBut.Click
        MostraConDispositivi(mFormMessenger, mFormIPDevMes)
    End Sub

    Private Sub AudioSampBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AudioSampBut.Click
        MostraConDispositivi(mFormStoreSoundSamples, mFormIPDevStoSouSam)
    End Sub
#End Region

#Region "Training tab"
    Private Sub ProManaBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProManaBut.Click
        ' Without an open project the click does nothing.
        If Not mPrjOpened Then Exit Sub
        mFormManage.Show()
        mFormManage.BringToFront()
    End Sub

    Private Sub TServerBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TServerBut.Click
        If Not mPrjOpened Then Exit Sub
        ' LoadSummary runs before Show on every click.
        mFormListener.LoadSummary()
        mFormListener.Show()
        mFormListener.BringToFront()
    End Sub

    ''' <summary>Start and Stop switch the training server on or off; each acts only in its direction. Closing the project stops it too.</summary>
    Friend Sub TStartStopBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TStartBut.Click, TStopBut.Click
        If Not mPrjOpened Then Exit Sub
        ' inAscolto is True while the socket listens. Start passes only when it is False and Stop
        ' only when it is True, so a second Start on a running server does nothing.
        Dim inAscolto As Boolean = mFormListener.TnLink.sockSrv.State = Winsock_Orcas.WinsockStates.Listening
        If inAscolto = (sender Is TStopBut) Then mFormListener.SSListenerServer(sender, e)
    End Sub

    ''' <summary>The dialog shows the port the running server uses; while it runs, a port typed is refused and not kept.</summary>
    Private Sub TSettingsBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSettingsBut.Click
        ' The configured port is kept in porta; while the link runs, the dialog is primed with the
        ' socket's real port. SetTnLinkPort runs with the dialog's value, then the saved port is
        ' put back, so a port typed during a run is discarded.
        Dim porta As Integer = TrainSettings.LocPort
        If Link.Started Then TrainSettings.LocPort = mFormListener.TnLink.sockSrv.LocalPort
        TrainSettings.ShowDialog()
        mFormListener.SetTnLinkPort()
        If Link.Started Then TrainSettings.LocPort = porta
    End Sub
#End Region

#Region "Interface tab"
    ''' <summary>The interface server form of the protocol of SerSettings.</summary>
    Private Function ServerAttivo() As Server
        ' Protocol 2 gives the HTTP form and 3 the RDP form; any other value, 0 included, gives
        ' mFormServer.
        If SerSettings.Protocollo = 2 Then Return mFormServerHTTP
        If SerSettings.Protocollo = 3 Then Return mFormServerRDP
        Return mFormServer
    End Function

    Private Sub IServerBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IServerBut.Click
        Dim attivo As Server = ServerAttivo()
        ' setINI runs before Show, so the form displays the current configuration.
        attivo.setINI(Configurazione.Instance)
        attivo.Show()
        attivo.BringToFront()
    End Sub

    Private Sub IStartBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IStartBut.Click
        ' Shows the form first and then starts the same protocol's server; ServerAttivo is called
        ' again and gives the same form unless SerSettings changed in between.
        IServerBut_Click(sender, e)
        ServerAttivo().Avvia()
    End Sub

    Private Sub IStopBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IStopBut.Click
        ' Stops only the server of the current protocol; ISettingsBut_Click stops all three,
        ' because the protocol may have just changed.
        ServerAttivo().Ferma()
    End Sub

    ''' <summary>After the settings are saved, the servers stop and the form of the chosen protocol shows.</summary>
    Private Sub ISettingsBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ISettingsBut.Click
        SerSettings.ShowDialog()
        ' If the dialog was not saved, no server is stopped.
        If Not SerSettings.Saved Then Exit Sub
        For Each s As Server In {mFormServer, mFormServerHTTP, mFormServerRDP}
            s.Ferma()
        Next
        IServerBut_Click(sender, e)
    End Sub

    ''' <summary>Starts the system's telnet, in a terminal window, on the interface server of this machine.</summary>
    Private Sub RunTelBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RunTelBut.Click
        Try
            ' On Unix, telnet is run inside xterm, titled "telnet", to get a terminal; elsewhere
            ' it is started directly. In both cases it connects to the loopback address on
            ' SerSettings.LocPort.
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                Process.Start("xterm", "-T telnet -e telnet 127.0.0.1 " & SerSettings.LocPort)
            Else
                Process.Start("telnet", "127.0.0.1 " & SerSettings.LocPort)
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Unable to start telnet. " & ex.Message)
        End Try
    End Sub

    ''' <summary>Starts the vo-CE PC program picked by the user with the open project's vo-CE.ini, then telnet.</summary>
    Private Sub MasksBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MasksBut.Click
        If Not mPrjOpened Then Exit Sub
        OpenProject.OpenType = OpenProject.TipoApertura.ExeFile
        OpenProject.ShowDialog()
        If OpenProject.OutDir = "" Then Exit Sub
        ' The ini path is wrapped in quotes so a folder with spaces reaches the program as one
        ' argument; on Unix the chosen program is run through mono with its own path quoted too.
        Dim ini As String = """" & IO.Path.Combine(UtilityRibbonMenu.Directory, "vo-CE.ini") & """"
        Try
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                Process.Start("mono", """" & OpenProject.OutDir & """ " & ini)
            Else
                Process.Start(OpenProject.OutDir, ini)
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Unable to start " & OpenProject.OutDir & ". " & ex.Message)
            ' A launch failure returns here, so telnet is not started.
            Exit Sub
        End Try
        ' Telnet starts right after the launch, without waiting for the program to open its port.
        RunTelBut_Click(sender, e)
    End Sub
#End Region
End Class
