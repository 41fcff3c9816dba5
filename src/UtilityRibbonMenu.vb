''' <summary>
''' Drives the project lifecycle behind the ribbon: creating a project from per-language default
''' files, opening one through a dialog, a command-line path or the recent list, saving, saving into
''' a new folder, and closing. CreatePrj, the dialog branch of OpenPrj and OpenRecPrj first close
''' any open project through ClosePrj and stop if it refuses. Each opening path then sets mFileINI,
''' Directory and mNomeProgetto, loads the ini into the working "sistema" set (run through
''' CheckTypeIni when an existing file is opened), and copies that set into the "originale"
''' snapshot. It then calls init on the forms, shows the setup form, sets PrjOpened and PrjSaved and
''' builds the window title. ClosePrj compares the working set with the snapshot by index, and
''' SavePrj refreshes the snapshot after writing. Directory, Title and FileDos are shared, so all
''' instances see one project folder and title.
''' </summary>
Public Class UtilityRibbonMenu
    ''' <summary>
    ''' Full path of the open project's ini file; it is the file SavePrj writes, the text shown in
    ''' the title and the key compared against the recent-file slots.
    ''' </summary>
    Private mFileINI As String = ""
    ''' <summary>
    ''' Paths of the grammar and locale copies made by CreatePrj; they are set only there.
    ''' </summary>
    Private mFileBNF As String
    Private mFileLCF As String

    ''' <summary>
    ''' Folder of the open project, shared by all instances; the constructor resets it to an empty
    ''' string.
    ''' </summary>
    Private Shared mDirectory As String

    Public Shared Property Directory() As String
        Get
            Return mDirectory
        End Get
        Set(ByVal value As String)
            mDirectory = value
        End Set
    End Property

    ''' <summary>
    ''' Folder the project's files currently live in; SaveAsPrj copies every non-.ini file from it
    ''' and then moves it to the new Directory.
    ''' </summary>
    Private mOldDirectory As String
    ''' <summary>
    ''' File name of the ini inside Directory, passed to Inizializza and used to build the title.
    ''' </summary>
    Private mNomeProgetto As String = ""

    ''' <summary>
    ''' Set by CheckTypeIni when the project's group and item layout does not match the language
    ''' defaults.
    ''' </summary>
    Private IsDifferent As Boolean = False
    Private Shared mTitle As String

    Public Shared Property Title() As String
        Get
            Return mTitle
        End Get
        Set(ByVal value As String)
            mTitle = value
        End Set
    End Property
    ''' <summary>
    ''' When True, OpenPrj takes the path from RibbonMenu.FilePrompt instead of showing the dialog,
    ''' and clears the flag, so only the next open uses it.
    ''' </summary>
    Private Shared mFileDos As Boolean

    Public Shared Property FileDos() As Boolean
        Get
            Return mFileDos
        End Get
        Set(ByVal value As Boolean)
            mFileDos = value
        End Set
    End Property

    ''' <summary>
    ''' The three recent-file slots; each open or create replaces them with the objects read from
    ''' the serialized store, so these initial instances are not what gets saved.
    ''' </summary>
    Private item1 As New RecentElement
    Private item2 As New RecentElement
    Private item3 As New RecentElement

    ''' <summary>
    ''' Because the fields reset here are Shared, constructing any instance clears the folder, title
    ''' and FileDos flag for every instance.
    ''' </summary>
    Public Sub New()
        mDirectory = ""
        mTitle = ""
        mFileDos = False
    End Sub

    ''' <summary>
    ''' Returns True or False (the function has no declared type, so the result is an Object). The
    ''' dialog leaving OutDir empty is treated as a cancel, and a refused ClosePrj aborts before any
    ''' field changes.
    ''' </summary>
    Public Function CreatePrj()
        NewProject.ShowDialog()
        If NewProject.OutDir = "" Then Return False
        If RibbonMenu.PrjOpened Then
            If Not ClosePrj() Then Return False
        End If
        ' A new project always uses a fixed ini name, so OpenPrj and the title later derive the
        ' same name from this path.
        mFileINI = System.IO.Path.Combine(NewProject.OutDir, "vo-CE.ini")
        Directory = NewProject.OutDir
        mOldDirectory = Directory
        mNomeProgetto = "vo-CE.ini"
        Try
            'copiare file per inizializzazione
            Dim path_exe As String
            Dim fileIniDef As String = ""
            Dim fileSorDef As String = ""
            Dim fileLocDef As String = ""
            path_exe = Application.StartupPath
            ' Defaults are read from defaultFiles under the program folder, one subfolder per
            ' language; for language "EN" the copied files are default_en.bnf and default_en.lcf.
            Dim pathDefault As String = path_exe + "\defaultFiles\" + NewProject.PrjLan
            fileIniDef = System.IO.Path.Combine(pathDefault, "vo-CE.ini")
            fileSorDef = System.IO.Path.Combine(pathDefault, "default_" + NewProject.PrjLan.ToLower + ".bnf")
            fileLocDef = System.IO.Path.Combine(pathDefault, "default_" + NewProject.PrjLan.ToLower + ".lcf")

            mFileBNF = System.IO.Path.Combine(NewProject.OutDir, "default_" + NewProject.PrjLan.ToLower + ".bnf")
            mFileLCF = System.IO.Path.Combine(NewProject.OutDir, "default_" + NewProject.PrjLan.ToLower + ".lcf")
            ' The folder must exist before the copies. File.Copy is called without overwrite, so a
            ' target that already holds any of these files throws and creation stops with the
            ' error box.
            System.IO.Directory.CreateDirectory(Directory)
            System.IO.File.Copy(fileIniDef, mFileINI)
            System.IO.File.Copy(fileSorDef, mFileBNF)
            System.IO.File.Copy(fileLocDef, mFileLCF)
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error creating project. " & vbCrLf & ex.Message)
            Return False
        End Try

        Try
            'config dati opzioni controlli
            Configurazione.Instance.Inizializza(Directory, mNomeProgetto, "sistema")
            EngineControlli.AssociaControlliOggetto()

            'config dati opzioni configurazione
            Dim iGruppo As itemsFileIni = Nothing
            For i As Integer = 0 To Configurazione.Instance.Items.Count - 1
                iGruppo = Configurazione.Instance.AggiungiGruppo(Configurazione.Instance.Items(i).Gruppo, "originale")
                For j As Integer = 0 To Configurazione.Instance.Items(i).Items.Count - 1
                    Configurazione.Instance.AggiungiItem(iGruppo, Configurazione.Instance.Items(i).Items(j).Nome, Configurazione.Instance.Items(i).Items(j).Valore, "originale")
                Next
            Next

            ' The forms are typed as Object, so init is called late-bound and each form in
            ' RibbonMenu.Forms must expose a method of that name.
            For Each f As Object In RibbonMenu.Forms
                f.init()
            Next

            RibbonMenu.FormMainSetup.TopLevel = False
            RibbonMenu.FormMainSetup.Show()
            RibbonMenu.FormMainSetup.BringToFront()
            RibbonMenu.PrjOpened = True
            RibbonMenu.PrjSaved = True

            ' When Directory has at most one backslash (LastIndexOf equals IndexOf, both -1 if
            ' there is none), the whole ini path is shown. Otherwise the title is the first three
            ' characters, "...", the last folder and the file: Directory "C:\Work\Proj" gives
            ' pSlash 7 and "C:\...\Proj\" followed by the ini name.
            Dim pSlash As Integer = Directory.LastIndexOf("\")
            If Directory.LastIndexOf("\") = Directory.IndexOf("\") Then
                mTitle = "vo-CE Tools - " & mFileINI
            Else
                mTitle = "vo-CE Tools - " &
                        mFileINI.Substring(0, 3) & "..." & "\" & System.IO.Path.Combine(Directory.Substring(pSlash + 1, Directory.Length - pSlash - 1), mNomeProgetto)
            End If
            RibbonMenu.Text = mTitle

        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error creating project. " & ex.Message)
            Return False
        End Try

        'update file recent
        Try
            ' The project is already open here, so a failure in this block only warns and still
            ' returns True.
            RibbonMenu.dscobj = SerializazionSupport.Deserialize()
            item1 = RibbonMenu.dscobj.recent.GetItem("Recent1")
            item2 = RibbonMenu.dscobj.recent.GetItem("Recent2")
            item3 = RibbonMenu.dscobj.recent.GetItem("Recent3")

            ' Only a path not already in any slot is inserted: slot 3 takes slot 2, slot 2 takes
            ' slot 1, slot 1 takes the new path, and the old slot 3 is dropped. A path already
            ' listed leaves the order unchanged and nothing is written. And evaluates all three
            ' tests, so any slot that is Nothing throws into the Catch.
            If (mFileINI <> item1.folder) And (mFileINI <> item2.folder) And (mFileINI <> item3.folder) Then
                item3.folder = item2.folder
                item2.folder = item1.folder
                item1.folder = mFileINI
                SerializazionSupport.Serialize(RibbonMenu.dscobj)
            End If
            Return True
        Catch
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error when updating files recent.")
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Returns True or False as an untyped result. Any failure before the recent-list update
    ''' returns False after the error box, with the fields possibly already pointing at the new
    ''' path.
    ''' </summary>
    Public Function OpenPrj()
        Try
            If Not FileDos Then
                OpenProject.ShowDialog()
                If OpenProject.OutDir = "" Then Return False
                If RibbonMenu.PrjOpened Then
                    If ClosePrj() Then
                        mFileINI = OpenProject.OutDir
                    Else
                        Return False
                    End If
                Else
                    mFileINI = OpenProject.OutDir
                End If
            Else
                ' The command-line branch does not call ClosePrj.
                mFileINI = RibbonMenu.FilePrompt
                mFileDos = False
            End If

            ' The folder and file name are split from the ini path: "D:\A\B\p.ini" gives Directory
            ' "D:\A\B" and name "p.ini".
            Directory = System.IO.Path.GetDirectoryName(mFileINI)
            mOldDirectory = Directory
            mNomeProgetto = System.IO.Path.GetFileName(mFileINI)

            ' CheckTypeIni may rebuild the working set from the language defaults and ends by
            ' clearing ItemsOrig. The snapshot loop below must therefore run after it, or ClosePrj
            ' would find an empty snapshot.
            Configurazione.Instance.Inizializza(Directory, mNomeProgetto, "sistema")
            CheckTypeIni()
            'si è scelto di porre la verifica sul tipo di file all'apertura del file ini
            'al quale verranno poi aggiunti tutti gli item non necessari all'elaborazione
            EngineControlli.AssociaControlliOggetto()

            Dim iGruppo As itemsFileIni = Nothing
            For i As Integer = 0 To Configurazione.Instance.Items.Count - 1
                iGruppo = Configurazione.Instance.AggiungiGruppo(Configurazione.Instance.Items(i).Gruppo, "originale")
                For j As Integer = 0 To Configurazione.Instance.Items(i).Items.Count - 1
                    Configurazione.Instance.AggiungiItem(iGruppo, Configurazione.Instance.Items(i).Items(j).Nome, Configurazione.Instance.Items(i).Items(j).Valore, "originale")
                Next
            Next

            For Each f As Object In RibbonMenu.Forms
                f.init()
            Next

            RibbonMenu.FormMainSetup.Show()
            RibbonMenu.FormMainSetup.BringToFront()
            RibbonMenu.PrjOpened = True
            RibbonMenu.PrjSaved = True

            ' Same title rule as in CreatePrj: full path for a shallow folder, otherwise drive,
            ' "..." and last folder.
            Dim pSlash As Integer = Directory.LastIndexOf("\")
            If Directory.LastIndexOf("\") = Directory.IndexOf("\") Then
                mTitle = "vo-CE Tools - " & mFileINI
            Else
                mTitle = "vo-CE Tools - " &
                        mFileINI.Substring(0, 3) & "..." & "\" & System.IO.Path.Combine(Directory.Substring(pSlash + 1, Directory.Length - pSlash - 1), mNomeProgetto)
            End If
            RibbonMenu.Text = mTitle

        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error opening project." & vbCrLf & ex.Message)
            Return False
        End Try

        'update file recent
        Try
            ' Same recent-list rotation as in CreatePrj; a failure only warns and the open still
            ' counts as successful.
            RibbonMenu.dscobj = SerializazionSupport.Deserialize()
            item1 = RibbonMenu.dscobj.recent.GetItem("Recent1")
            item2 = RibbonMenu.dscobj.recent.GetItem("Recent2")
            item3 = RibbonMenu.dscobj.recent.GetItem("Recent3")

            If (mFileINI <> item1.folder) And (mFileINI <> item2.folder) And (mFileINI <> item3.folder) Then
                item3.folder = item2.folder
                item2.folder = item1.folder
                item1.folder = mFileINI
                SerializazionSupport.Serialize(RibbonMenu.dscobj)
            End If
            Return True
        Catch
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error when updating recent files.")
            Return True
        End Try

    End Function

    ''' <summary>
    ''' The parameter holds the ini file path taken from a recent slot. The recent list is not
    ''' rotated here. A refused close returns False with nothing changed.
    ''' </summary>
    Public Function OpenRecPrj(ByVal folder As String)
        Dim isClose As Boolean = False
        If RibbonMenu.PrjOpened Then
            'Se prj già aperto => chidererlo
            isClose = ClosePrj()
        Else
            isClose = True
        End If
        If isClose Then
            Try
                mFileINI = folder
                Directory = System.IO.Path.GetDirectoryName(mFileINI)
                mOldDirectory = Directory
                mNomeProgetto = System.IO.Path.GetFileName(mFileINI)

                ' Same order as OpenPrj: load the project, let CheckTypeIni reconcile it with the
                ' defaults, then take the snapshot.
                Configurazione.Instance.Inizializza(Directory, mNomeProgetto, "sistema")

                CheckTypeIni()

                EngineControlli.AssociaControlliOggetto()

                Dim iGruppo As itemsFileIni = Nothing
                For i As Integer = 0 To Configurazione.Instance.Items.Count - 1
                    iGruppo = Configurazione.Instance.AggiungiGruppo(Configurazione.Instance.Items(i).Gruppo, "originale")
                    For j As Integer = 0 To Configurazione.Instance.Items(i).Items.Count - 1
                        Configurazione.Instance.AggiungiItem(iGruppo, Configurazione.Instance.Items(i).Items(j).Nome, Configurazione.Instance.Items(i).Items(j).Valore, "originale")
                    Next
                Next

                For Each f As Object In RibbonMenu.Forms
                    f.init()
                Next

                RibbonMenu.FormMainSetup.TopLevel = False
                RibbonMenu.FormMainSetup.Show()
                RibbonMenu.FormMainSetup.BringToFront()
                RibbonMenu.PrjOpened = True
                RibbonMenu.PrjSaved = True

                Dim pSlash As Integer = Directory.LastIndexOf("\")
                If Directory.LastIndexOf("\") = Directory.IndexOf("\") Then
                    mTitle = "vo-CE Tools - " & mFileINI
                Else
                    mTitle = "vo-CE Tools - " &
                            mFileINI.Substring(0, 3) & "..." & "\" & System.IO.Path.Combine(Directory.Substring(pSlash + 1, Directory.Length - pSlash - 1), mNomeProgetto)
                End If
                RibbonMenu.Text = mTitle
                Return True
            Catch ex As Exception
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error opening project. " & ex.Message)
                Return False
            End Try
        End If

        ' Reached only when ClosePrj refused to close the current project.
        Return False

    End Function

    ''' <summary>
    ''' Returns False without writing when a form reports unconfirmed parameters. With no project
    ''' open the Try ends without a Return, so the result is False.
    ''' </summary>
    Public Function SavePrj() As Boolean
        Try
            If RibbonMenu.PrjOpened Then
                If Not WarningNotSaved() Then Return False
                ' Control values are pulled into the working set first, so the file reflects what
                ' the forms show.
                EngineControlli.AssociaOggettoControlli("sistema")
                Configurazione.Instance.WriteINIFile(mFileINI)
                'copy items to original array
                Configurazione.Instance.ItemsOrig.Clear()
                Dim iGruppo As itemsFileIni = Nothing
                For i As Integer = 0 To Configurazione.Instance.Items.Count - 1
                    iGruppo = Configurazione.Instance.AggiungiGruppo(Configurazione.Instance.Items(i).Gruppo, "originale")
                    For j As Integer = 0 To Configurazione.Instance.Items(i).Items.Count - 1
                        Configurazione.Instance.AggiungiItem(iGruppo, Configurazione.Instance.Items(i).Items(j).Nome, Configurazione.Instance.Items(i).Items(j).Valore, "originale")
                    Next
                Next
                RibbonMenu.PrjSaved = True
                Return True
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error saving project. " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The Returns after WarningNotSaved and an empty OutDir leave before the restore step, but at
    ''' that point no path field has changed yet.
    ''' </summary>
    Public Function SaveAsPrj() As Boolean
        Dim ris As Boolean = False
        If RibbonMenu.PrjOpened Then
            ' The project's path before Save as, put back when the save fails.
            Dim vecchio As String() = {mFileINI, Directory, mNomeProgetto}
            Try
                If Not WarningNotSaved() Then Return False
                SaveProject.SaveType = SaveProject.TipoSalvataggio.IniFile
                SaveProject.ShowDialog()
                If SaveProject.OutDir = "" Then Return False

                ' The new path is set before SavePrj so that the ini is written into the new
                ' folder. mOldDirectory still points at the previous folder for the copy below.
                ' If anything fails, the old path is put back below.
                mFileINI = System.IO.Path.Combine(SaveProject.OutDir, "vo-CE.ini")
                Directory = SaveProject.OutDir
                mNomeProgetto = System.IO.Path.GetFileName(mFileINI)
                System.IO.Directory.CreateDirectory(Directory)

                If SavePrj() Then
                    ' Only files directly in the old folder are copied. The extension test is
                    ' case-sensitive, so a file ending ".INI" is copied too. File.Copy does not
                    ' overwrite, so a name already present in the new folder throws and the old
                    ' path is restored.
                    For Each percorso As String In System.IO.Directory.GetFiles(mOldDirectory)
                        Dim file As String = System.IO.Path.GetFileName(percorso)
                        Dim ext As String = System.IO.Path.GetExtension(file)
                        If ext <> ".ini" Then
                            System.IO.File.Copy(System.IO.Path.Combine(mOldDirectory, file), System.IO.Path.Combine(Directory, file))
                        End If
                    Next
                    ' The next Save As copies from the new folder.
                    mOldDirectory = Directory

                    Dim pSlash As Integer = Directory.LastIndexOf("\")
                    If Directory.LastIndexOf("\") = Directory.IndexOf("\") Then
                        mTitle = "vo-CE Tools - " & mFileINI
                    Else
                        mTitle = "vo-CE Tools - " &
                                mFileINI.Substring(0, 3) & "..." & "\" & System.IO.Path.Combine(Directory.Substring(pSlash + 1, Directory.Length - pSlash - 1), mNomeProgetto)
                    End If
                    RibbonMenu.Text = mTitle
                    ris = True
                Else
                    ris = False
                End If
            Catch ex As Exception
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error saving project. " & ex.Message)
                ris = False
            End Try
            If Not ris Then
                ' Later saves go to the project the title shows, whose file may not hold what was
                ' written to the new folder.
                mFileINI = vecchio(0)
                Directory = vecchio(1)
                mNomeProgetto = vecchio(2)
                RibbonMenu.PrjSaved = False
            End If
        Else
            Return False
        End If
        Return ris
    End Function

    ''' <summary>
    ''' Returns True only when the project was closed. With no project open the Try ends without a
    ''' Return and the result is False.
    ''' </summary>
    Public Function ClosePrj() As Boolean
        Try
            If RibbonMenu.PrjOpened Then
                EngineControlli.AssociaOggettoControlli("sistema")
                ' Values are compared as strings, index by index, against the snapshot taken at
                ' open or save. The Exit For on a group-size mismatch leaves the outer loop; the
                ' one on a value mismatch leaves only the inner loop. PrjSaved is only ever
                ' cleared here, so an earlier False stays False.
                For i As Integer = 0 To Configurazione.Instance.Items.Count - 1
                    If Configurazione.Instance.Items(i).Items.Count <> Configurazione.Instance.ItemsOrig(i).Items.Count Then
                        RibbonMenu.PrjSaved = False
                        Exit For
                    End If
                    For j As Integer = 0 To Configurazione.Instance.Items(i).Items.Count - 1
                        If Configurazione.Instance.Items(i).Items(j).Valore.ToString() <> Configurazione.Instance.ItemsOrig(i).Items(j).Valore.ToString() Then
                            RibbonMenu.PrjSaved = False
                            Exit For
                        End If
                    Next
                Next

                ' Each form's CheckSaved returns the parameters it holds unconfirmed; any entry at
                ' all marks the project unsaved.
                Dim notSavedAll As New ArrayList
                notSavedAll.AddRange(RibbonMenu.FormRemapping.CheckSaved())
                notSavedAll.AddRange(RibbonMenu.FormRegex.CheckSaved())
                notSavedAll.AddRange(RibbonMenu.FormLicence.CheckSaved())
                If notSavedAll.Count <> 0 Then RibbonMenu.PrjSaved = False

                ' A saved project closes without asking: the stop button's handler runs, the forms
                ' are hidden, both item lists are emptied and the title is reset.
                If RibbonMenu.PrjSaved Then
                    RibbonMenu.TStartStopBut_Click(RibbonMenu.TStopBut, EventArgs.Empty)
                    For Each f As Form In RibbonMenu.Forms
                        f.Visible = False
                    Next
                    Configurazione.Instance.Items.Clear()
                    Configurazione.Instance.ItemsOrig.Clear()
                    RibbonMenu.PrjOpened = False
                    RibbonMenu.Text = "vo-CE Tools"
                    Return True
                End If

                Dim ris As NorderenMsgBox.Risultato
                Dim campi As String = ""
                ' The names are joined with commas and end with a period: "A", "B" gives "A, B.".
                ' With no names the text is just "." and goes unused, because the shorter message
                ' is chosen.
                For i As Integer = 0 To notSavedAll.Count - 1
                    If i = 0 Then
                        campi = notSavedAll(i).ToString()
                    Else
                        campi = campi & ", " & notSavedAll(i).ToString()
                    End If
                Next
                campi = campi & "."
                If notSavedAll.Count <> 0 Then
                    ris = NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Question, NorderenMsgBox.Stile.YesNoCancel,
                                                mFileINI & " is not saved." & vbCrLf & vbCrLf & "The following parameters have not been confirmed: " & vbCrLf & campi & vbCrLf & vbCrLf & "Do you want to close the project?" & vbCrLf)
                Else
                    ris = NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Question, NorderenMsgBox.Stile.YesNoCancel,
                                                mFileINI & " is not saved." & vbCrLf & vbCrLf & "Do you want to close the project?" & vbCrLf)
                End If
                ' Only Yes closes. No and Cancel both return False, which makes the opening paths
                ' and their callers abort.
                If ris = NorderenMsgBox.Risultato.Yes Then
                    RibbonMenu.TStartStopBut_Click(RibbonMenu.TStopBut, EventArgs.Empty)
                    For Each f As Form In RibbonMenu.Forms
                        f.Visible = False
                    Next
                    Configurazione.Instance.Items.Clear()
                    Configurazione.Instance.ItemsOrig.Clear()
                    RibbonMenu.PrjOpened = False
                    RibbonMenu.Text = "vo-CE Tools"
                    Return True
                End If
                Return False
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error closing the project. " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' On entry the working set holds the just-loaded project. The project is copied into
    ''' ItemsOrig, its TLW value picks the language, and that language's defaults are loaded as the
    ''' working set. On a layout mismatch, old values are moved into the default layout; on a match,
    ''' the project file is reloaded. Either way empty values are then filled from the defaults and
    ''' ItemsOrig is cleared for the caller's snapshot.
    ''' </summary>
    Private Sub CheckTypeIni()
        Dim iGruppo As itemsFileIni = Nothing
        ' Each project is compared afresh.
        IsDifferent = False
        For i As Integer = 0 To Configurazione.Instance.Items.Count - 1
            iGruppo = Configurazione.Instance.AggiungiGruppo(Configurazione.Instance.Items(i).Gruppo, "originale")
            For j As Integer = 0 To Configurazione.Instance.Items(i).Items.Count - 1
                Configurazione.Instance.AggiungiItem(iGruppo, Configurazione.Instance.Items(i).Items(j).Nome, Configurazione.Instance.Items(i).Items(j).Valore, "originale")
            Next
        Next
        Dim codeLang As String = ""
        Try
            ' If the project has no TLW item the lookup fails, the error box appears and codeLang
            ' stays empty, so the defaults are loaded from defaultFiles itself.
            codeLang = Configurazione.Instance.GetItem("TLW").Valore
        Catch
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "The selected file does not have a language project (TLW)")
        End Try
        Dim path_exe As String = Application.StartupPath
        Configurazione.Instance.Inizializza(path_exe & "\defaultFiles\" & codeLang, "vo-CE.ini", "sistema")  'prendere file default del folder del prg
        ' Layouts are compared by position. A different item count in a group, or a different name
        ' at the same index, marks the project as older. Values are not compared.
        ' A project with fewer groups than the defaults is older too.
        For i As Integer = 0 To Configurazione.Instance.Items.Count - 1
            If i >= Configurazione.Instance.ItemsOrig.Count OrElse Configurazione.Instance.Items(i).Items.Count <> Configurazione.Instance.ItemsOrig(i).Items.Count Then
                IsDifferent = True
                Exit For
            End If
            For j As Integer = 0 To Configurazione.Instance.Items(i).Items.Count - 1
                If Configurazione.Instance.Items(i).Items(j).Nome <> Configurazione.Instance.ItemsOrig(i).Items(j).Nome Then
                    IsDifferent = True
                    Exit For
                End If
            Next
        Next
        If IsDifferent Then
            'pulisco sistema
            For i As Integer = 0 To Configurazione.Instance.Items.Count - 1
                For j As Integer = 0 To Configurazione.Instance.Items(i).Items.Count - 1
                    Configurazione.Instance.Items(i).Items(j).Valore = ""
                Next
            Next

            'spostare dati da sistema a tecnica
            Dim tipo As itemsFileIni
            tipo = Configurazione.Instance.GetGroup("[REMAPPING]")
            ' Only the first five remapping entries are kept, so the default [REMAPPING] group
            ' must hold at least five items or RemoveRange throws. The regex and licence groups
            ' are emptied, to be refilled from the old project.
            tipo.Items.RemoveRange(5, tipo.Items.Count - 5)

            tipo = Configurazione.Instance.GetGroup("[REGEX]")
            tipo.Items.RemoveRange(0, tipo.Items.Count)

            tipo = Configurazione.Instance.GetGroup("[LICENCE]")
            tipo.Items.RemoveRange(0, tipo.Items.Count)
            Dim itemsNotBind As String = ""
            Dim nome_controllo As String
            For i As Integer = 0 To Configurazione.Instance.ItemsOrig.Count - 1
                For j As Integer = 0 To Configurazione.Instance.ItemsOrig(i).Items.Count - 1
                    ' Items are matched by name across all groups, so an old item that now sits in
                    ' another group still gets its value.
                    Dim c As itemFileIni = Configurazione.Instance.GetItem(Configurazione.Instance.ItemsOrig(i).Items(j).Nome)
                    nome_controllo = Configurazione.Instance.ItemsOrig(i).Items(j).Nome
                    ' The routing key is the first four characters: "WORDX" gives "WORD". Names
                    ' shorter than four characters get an empty key and end in [UNKNOWN] unless
                    ' they match by name.
                    If nome_controllo.Length >= 4 Then
                        nome_controllo = nome_controllo.Substring(0, 4)
                    Else
                        nome_controllo = ""
                    End If
                    ' A name match takes priority, so a WORD, REGE, REGR or LICE item that exists
                    ' in the defaults keeps its default position instead of being appended.
                    If c IsNot Nothing Then
                        c.Valore = Configurazione.Instance.ItemsOrig(i).Items(j).Valore
                    ElseIf nome_controllo = "WORD" Then
                        Configurazione.Instance.AggiungiItem("[REMAPPING]", Configurazione.Instance.ItemsOrig(i).Items(j).Nome, Configurazione.Instance.ItemsOrig(i).Items(j).Valore, "sistema")
                    ElseIf (nome_controllo = "REGE" Or nome_controllo = "REGR") _
                        And Configurazione.Instance.ItemsOrig(i).Items(j).Nome <> "REGEX_CHECK_ONLY_BEST_RESULT" _
                        And Configurazione.Instance.ItemsOrig(i).Items(j).Nome <> "REGEXADDSPECIAL" Then
                        Configurazione.Instance.AggiungiItem("[REGEX]", Configurazione.Instance.ItemsOrig(i).Items(j).Nome, Configurazione.Instance.ItemsOrig(i).Items(j).Valore, "sistema")
                    ElseIf nome_controllo = "LICE" Then
                        Configurazione.Instance.AggiungiItem("[LICENCE]", Configurazione.Instance.ItemsOrig(i).Items(j).Nome, Configurazione.Instance.ItemsOrig(i).Items(j).Valore, "sistema")
                    Else
                        ' Items that fit no group are still kept under [UNKNOWN] and listed in the
                        ' warning below.
                        Configurazione.Instance.AggiungiItem("[UNKNOWN]", Configurazione.Instance.ItemsOrig(i).Items(j).Nome, Configurazione.Instance.ItemsOrig(i).Items(j).Valore, "sistema")
                        If itemsNotBind = "" Then
                            itemsNotBind = Configurazione.Instance.ItemsOrig(i).Items(j).Nome
                        Else
                            itemsNotBind = itemsNotBind & ", " & Configurazione.Instance.ItemsOrig(i).Items(j).Nome
                        End If
                    End If
                Next
            Next
            If itemsNotBind <> "" Then
                ' A comma means at least two names were joined, so the plural wording is used.
                If itemsNotBind.Contains(",") Then
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Can not bind the following parameters: " & itemsNotBind)
                Else
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Can not bind the following parameter: " & itemsNotBind)
                End If
            End If
        Else
            ' The layouts match, so the project's own file replaces the defaults as the working
            ' set.
            Configurazione.Instance.Inizializza(Directory, mNomeProgetto, "sistema")
        End If

        ' The defaults are loaded as the snapshot only so that CheckDefault can look them up; the
        ' Clear afterwards leaves ItemsOrig for the caller to rebuild.
        Configurazione.Instance.Inizializza(path_exe & "\defaultFiles\" & codeLang, "vo-CE.ini", "originale")
        CheckDefault()
        Configurazione.Instance.ItemsOrig.Clear()
    End Sub

    ''' <summary>
    ''' Returns False and shows the list of unconfirmed parameters when any form reports one. It
    ''' writes nothing and leaves PrjSaved unchanged. SaveAsPrj passes through it twice, once
    ''' directly and once inside SavePrj.
    ''' </summary>
    Private Function WarningNotSaved() As Boolean
        Dim notSavedAll As New ArrayList
        notSavedAll.AddRange(RibbonMenu.FormRemapping.CheckSaved())
        notSavedAll.AddRange(RibbonMenu.FormRegex.CheckSaved())
        notSavedAll.AddRange(RibbonMenu.FormLicence.CheckSaved())

        Dim campi As String = ""
        For i As Integer = 0 To notSavedAll.Count - 1
            If i = 0 Then
                campi = notSavedAll(i).ToString()
            Else
                campi = campi & ", " & notSavedAll(i).ToString()
            End If
        Next
        campi = campi & "."
        If notSavedAll.Count <> 0 Then
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Question, NorderenMsgBox.Stile.OnlyOk,
                                  "The following parameters have not been confirmed: " + vbCrLf + campi + vbCrLf + vbCrLf + "Please, confirm the change.")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Fills each empty working value with the default of the same name in the same group, e.g. an
    ''' empty value whose default is "1" becomes "1". Non-empty values, and entries the defaults
    ''' lack, are left alone.
    ''' </summary>
    Private Sub CheckDefault()
        For i As Integer = 0 To Configurazione.Instance.Items.Count - 1
            For j As Integer = 0 To Configurazione.Instance.Items(i).Items.Count - 1
                ' Runs after CheckTypeIni loaded the defaults as "originale", so the lookup
                ' matches by group and name rather than by position.
                If Configurazione.Instance.Items(i).Items(j).Valore = "" Then
                    Dim predefinito As itemFileIni = Configurazione.Instance.GetItem(Configurazione.Instance.Items(i).Gruppo, Configurazione.Instance.Items(i).Items(j).Nome, "originale")
                    If predefinito IsNot Nothing Then Configurazione.Instance.Items(i).Items(j).Valore = predefinito.Valore
                End If
            Next
        Next
    End Sub

End Class
