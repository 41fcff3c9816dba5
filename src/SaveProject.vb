' Runs a save dialog where the user picks a folder in a shell tree and types a name, and the
' caller reads the chosen full path back from the shared OutDir after the form closes. The caller
' sets the shared SaveType before the form loads; Load uses it to set the label, the checkbox and
' the starting folders, and Save_Click uses it to decide between a project folder and a file with
' a forced extension. Selecting a tree node fills lv1 through AfterNodeSelect, which then starts a
' thread that hands icon loading back to the UI thread. Because OutDir, CleanStream and SaveType
' are Shared, one dialog's result stays readable after the instance is gone.
Imports ExpTreeLib
Imports System.IO


Public Class SaveProject
    ''' <summary>
    ''' Chooses the label text, the extension appended on save, and whether Save checks for an
    ''' existing folder (IniFile) or an existing file (the other three).
    ''' </summary>
    Enum TipoSalvataggio
        IniFile
        BnfFile
        LcfFile
        LogFile
    End Enum


    ''' <summary>
    ''' Result of the dialog: a full folder or file path, set to "" by Cancel, by a name that
    ''' already exists, or by an error in Save_Click.
    ''' </summary>
    Private Shared mOutDir As String = ""
    ''' <summary>
    ''' Set True only when a log is saved with CheckClearStream ticked; Load resets it to False only
    ''' for LogFile.
    ''' </summary>
    Private Shared mCleanStream As Boolean = False
    ''' <summary>
    ''' Starts signaled, is reset just before the icon thread starts, and is set again once every
    ''' list item's icon has been reassigned.
    ''' </summary>
    Shared Event1 As New System.Threading.ManualResetEvent(True)
    Private Delegate Sub DelegatDoLoadLv()
    ''' <summary>
    ''' Folder the dialog is on, written by Load, by each tree selection and by Enter in FolderTxt,
    ''' and expanded again when Enter is pressed in FolderTxt.
    ''' </summary>
    Dim directory As String
    Private Shared mSaveType As TipoSalvataggio
    ''' <summary>
    ''' Never assigned, so it keeps the default Date value; an item whose LastWriteTime equals it
    ''' gets an empty date column.
    ''' </summary>
    Private testTime As Date


    Public Shared Property OutDir() As String
        Get
            Return mOutDir
        End Get
        Set(ByVal value As String)
            mOutDir = value
        End Set
    End Property

    ''' <summary>
    ''' The Boolean is returned converted to String, so callers receive "True" or "False".
    ''' </summary>
    Public Shared ReadOnly Property CleanStream() As String
        Get
            Return mCleanStream
        End Get
    End Property


    ''' <summary>
    ''' Load reads this, so it has to be set before the form is shown.
    ''' </summary>
    Public Shared Property SaveType() As TipoSalvataggio
        Get
            Return mSaveType
        End Get
        Set(ByVal value As TipoSalvataggio)
            mSaveType = value
        End Set
    End Property

    Private Sub SaveProject_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            If SaveType = TipoSalvataggio.IniFile Then
                Label2.Text = "Project Name (folder)"
                PrjNameTxt.Text = ""
                CheckClearStream.Visible = False
            ElseIf SaveType = TipoSalvataggio.BnfFile Then
                Label2.Text = "File Name (*.bnf)"
                PrjNameTxt.Text = ""
                CheckClearStream.Visible = False
            ElseIf SaveType = TipoSalvataggio.LcfFile Then
                Label2.Text = "File Name (*.lcf)"
                PrjNameTxt.Text = ""
                CheckClearStream.Visible = False
            ElseIf SaveType = TipoSalvataggio.LogFile Then
                Label2.Text = "File Name (*.log)"
                PrjNameTxt.Text = ""
                CheckClearStream.Visible = True
                mCleanStream = False
            End If


            ' The tree is rooted at the Desktop, built from the enum name string "Desktop".
            ExpTree.RefreshTree(CShItem.GetCShItem([Enum].GetName(GetType(Environment.SpecialFolder), Environment.SpecialFolder.Desktop)))
            directory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            directory = Path.Combine(directory, "vo-CE Tools\My vo-CE installations")
            If IO.Directory.Exists(directory) Then
                ' Short paths (under 32 characters or at most two segments) are shown whole;
                ' otherwise the drive and the last two segments are kept, e.g.
                ' "D:\Work\Projects\Installations\Output" (37 characters) shows as
                ' "D:\...\Installations\Output".
                If directory.Length < 32 Or directory.Split("\"c).Length <= 2 Then
                    FolderTxt.Text = directory
                Else
                    Dim slash As Integer = directory.IndexOf("\")
                    Dim infoDisk As String = directory.Substring(0, slash)
                    slash = directory.LastIndexOf("\")
                    Dim infoFolder As String = directory.Substring(0, slash)
                    slash = infoFolder.LastIndexOf("\")
                    ' slash is the separator before the second-to-last segment, so the substring
                    ' after it holds the last two segments.
                    infoFolder = directory.Substring(slash + 1, directory.Length - slash - 1)
                    FolderTxt.Text = infoDisk + "\...\" + infoFolder
                End If
                ExpTree.ExpandANode(directory) 'mette il percorso dove mi trovo
            Else
                ExpTree.ExpandANode([Enum].GetName(GetType(Environment.SpecialFolder), Environment.SpecialFolder.Desktop))

            End If
            ' The expansions run in order, so for a log the folder of ViewLog.FileName is expanded
            ' last.
            If SaveType <> TipoSalvataggio.IniFile Then
                ExpTree.ExpandANode(UtilityRibbonMenu.Directory)
            End If
            If SaveType = TipoSalvataggio.LogFile And ViewLog.FileName <> "" Then
                ExpTree.ExpandANode(Path.GetDirectoryName(ViewLog.FileName))
            End If

        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error initializing Save Project")

        End Try
    End Sub

    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelBut.Click
        OutDir = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on each tree selection: it records the path, lists the node's subfolders and, except
    ''' under My Computer, its files, and fills lv1 with name, size, type and date columns before
    ''' starting the icon refresh.
    ''' </summary>
    Private Sub AfterNodeSelect(ByVal pathName As String, ByVal CSI As CShItem) Handles ExpTree.ExpTreeNodeSelected
        Try
            directory = pathName
            Dim dirs As ArrayList
            Dim files As New ArrayList
            ' Under My Computer only the directories are read; files stays the empty list created
            ' above.
            If CSI.DisplayName.Equals(CShItem.strMyComputer) Then
                dirs = CSI.GetDirectories(True)
            Else
                dirs = CSI.GetDirectories(True)
                files = CSI.GetFiles() 'Desktop, or any other folder
            End If
            Dim itemCount As Integer = dirs.Count + files.Count
            If itemCount > 0 Then
                ' Folders and files are sorted separately and added folders first, so every folder
                ' is listed before every file.
                dirs.Sort()
                files.Sort()
                If pathName.Length < 32 Or pathName.Split("\"c).Length <= 2 Then
                    FolderTxt.Text = pathName
                Else
                    Dim slash As Integer = pathName.IndexOf("\")
                    Dim infoDisk As String = pathName.Substring(0, slash)
                    slash = pathName.LastIndexOf("\")
                    Dim infoFolder As String = pathName.Substring(0, slash)
                    slash = infoFolder.LastIndexOf("\")
                    infoFolder = pathName.Substring(slash + 1, pathName.Length - slash - 1)
                    FolderTxt.Text = infoDisk + "\...\" + infoFolder
                End If
                Dim tmp As New ArrayList(itemCount)
                tmp.AddRange(dirs)
                tmp.AddRange(files)
                ' BeginUpdate and EndUpdate keep lv1 from redrawing after each added item.
                lv1.BeginUpdate()
                lv1.Items.Clear()
                Dim csItm As ExpTreeLib.CShItem
                For Each csItm In tmp
                    Dim item As New ListViewItem(csItm.DisplayName)
                    With item
                        If Not csItm.IsDisk And csItm.IsFileSystem And Not csItm.IsFolder Then
                            ' Only real files get a size; 4096 bytes shows as "4 KB", while
                            ' exactly 1024 bytes stays in the Bytes format.
                            If csItm.Length > 1024 Then
                                .SubItems.Add(Format(csItm.Length / 1024, "#,### KB"))
                            Else
                                .SubItems.Add(Format(csItm.Length, "##0 Bytes"))
                            End If
                        Else
                            .SubItems.Add("")
                        End If
                        .SubItems.Add(csItm.TypeName)
                        If csItm.IsDisk Then
                            .SubItems.Add("")
                        Else
                            If csItm.LastWriteTime = testTime Then
                                .SubItems.Add("")
                            Else
                                .SubItems.Add(csItm.LastWriteTime)
                            End If
                        End If
                        ' An icon is assigned here at once; LoadLV1Images reassigns every item's
                        ' icon afterwards.
                        .ImageIndex = SystemImageListManager.GetIconIndex(csItm, False, False)
                        .Tag = csItm
                    End With
                    lv1.Items.Add(item)
                Next
                lv1.EndUpdate()
                LoadLV1Images()
            Else
                ' An empty folder clears the list but still updates the shortened path in
                ' FolderTxt.
                lv1.Items.Clear()
                If pathName.Length < 32 Or pathName.Split("\"c).Length <= 2 Then
                    FolderTxt.Text = pathName
                Else
                    Dim slash As Integer = pathName.IndexOf("\")
                    Dim infoDisk As String = pathName.Substring(0, slash)
                    slash = pathName.LastIndexOf("\")
                    Dim infoFolder As String = pathName.Substring(0, slash)
                    slash = infoFolder.LastIndexOf("\")
                    infoFolder = pathName.Substring(slash + 1, pathName.Length - slash - 1)
                    FolderTxt.Text = infoDisk + "\...\" + infoFolder
                End If
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error expanding treeview.")
        End Try
    End Sub


    Private Sub FolderTxt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FolderTxt.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Only navigates the tree. The saved path is taken from the tree selection, not from
            ' this text.
            ' The box may show the folder shortened with "\...\": the folder selected is kept then.
            If Not FolderTxt.Text.Contains("\...\") Then directory = FolderTxt.Text
            If IO.Directory.Exists(directory) Then
                ExpTree.ExpandANode(directory)
            Else
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "The path doesn't exist.")

            End If
        End If
    End Sub

    Private Sub Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveBut.Click
        ' Nothing happens beyond a warning until a name is typed.
        If PrjNameTxt.Text <> "" Then
            Try
                If SaveType = TipoSalvataggio.IniFile Then
                    ' When the box reads exactly "Desktop", the real Desktop path is used instead
                    ' of the Path of the tree selection.
                    If FolderTxt.Text = "Desktop" Then
                        OutDir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), PrjNameTxt.Text)
                    Else
                        OutDir = Path.Combine(ExpTree.SelectedItem.Path, PrjNameTxt.Text)
                    End If

                    ' A project is a new folder, so an existing folder of that name is refused,
                    ' and the dialog stays open with OutDir and the name cleared.
                    If IO.Directory.Exists(OutDir) Then
                        NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "A project with this name already exists.")
                        OutDir = ""
                        PrjNameTxt.Text = ""
                        Return
                    Else
                        Me.Close()
                        Return
                    End If
                ElseIf SaveType = TipoSalvataggio.BnfFile Then
                    ' Names shorter than 5 characters always get the extension; longer ones get it
                    ' unless the extension already matches ignoring case, e.g. "proj.BNF" is kept
                    ' while "proj.txt" becomes "proj.txt.bnf".
                    If PrjNameTxt.Text.Length >= 5 Then
                        If Path.GetExtension(PrjNameTxt.Text).ToLower <> ".bnf" Then
                            PrjNameTxt.Text += ".bnf"
                        End If
                    Else
                        PrjNameTxt.Text += ".bnf"
                    End If
                ElseIf SaveType = TipoSalvataggio.LcfFile Then
                    If PrjNameTxt.Text.Length >= 5 Then
                        If Path.GetExtension(PrjNameTxt.Text).ToLower <> ".lcf" Then
                            PrjNameTxt.Text += ".lcf"
                        End If
                    Else
                        PrjNameTxt.Text += ".lcf"
                    End If
                ElseIf SaveType = TipoSalvataggio.LogFile Then
                    If PrjNameTxt.Text.Length >= 5 Then
                        If Path.GetExtension(PrjNameTxt.Text).ToLower <> ".log" Then
                            PrjNameTxt.Text += ".log"
                        End If
                    Else
                        PrjNameTxt.Text += ".log"
                    End If
                End If

                ' The extension was appended to the text box itself, so the combined path below
                ' already includes it.
                If FolderTxt.Text = "Desktop" Then
                    OutDir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), PrjNameTxt.Text)
                Else
                    OutDir = Path.Combine(ExpTree.SelectedItem.Path, PrjNameTxt.Text)
                End If

                ' An existing file is never overwritten: OutDir and the name are cleared and the
                ' dialog stays open for another try.
                If IO.File.Exists(OutDir) Then
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "A file with this name already exists.")
                    OutDir = ""
                    PrjNameTxt.Text = ""
                Else
                    ' CheckClearStream is shown only for LogFile, so this flag is normally raised
                    ' only for logs.
                    If CheckClearStream.Checked Then
                        mCleanStream = True
                    End If

                    Me.Close()
                End If
            Catch ex As Exception
                ' Any exception shows its message and clears OutDir and the name, leaving the
                ' dialog open.
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error creating project. " & ex.Message)
                OutDir = ""
                PrjNameTxt.Text = ""
            End Try

        Else
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Insert a name.")
        End If
    End Sub

    ''' <summary>
    ''' The focused path box is shown darker and returns to SlateGray on Leave.
    ''' </summary>
    Private Sub Folder_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles FolderTxt.Enter
        CType(sender, TextBox).BackColor = Color.DarkGray
    End Sub

    Private Sub Folder_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles FolderTxt.Leave
        CType(sender, TextBox).BackColor = Color.SlateGray
    End Sub

    ''' <summary>
    ''' Enter on either button runs the same handler as a click.
    ''' </summary>
    Private Sub Cancel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CancelBut.KeyDown
        If e.KeyCode = Keys.Enter Then
            Cancel_Click(sender, e)
        End If
    End Sub

    Private Sub Save_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SaveBut.KeyDown
        If e.KeyCode = Keys.Enter Then
            Save_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' The STA worker only calls back into the form, so the icon loop itself runs on the UI thread
    ''' once AfterNodeSelect has returned and messages are processed.
    ''' </summary>
    Private Sub LoadLV1Images()
        Dim th As New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf DoLoadLv))
        th.SetApartmentState(System.Threading.ApartmentState.STA)
        Event1.Reset()
        th.Start()
    End Sub

    ''' <summary>
    ''' Called from the worker, it marshals itself onto the UI thread through Invoke; the second
    ''' pass then reassigns each item's icon from its CShItem Tag and signals Event1.
    ''' </summary>
    Private Sub DoLoadLv()
        If Me.InvokeRequired Then
            Me.Invoke(New DelegatDoLoadLv(AddressOf DoLoadLv))
        Else
            For Each lvi As ListViewItem In lv1.Items
                lvi.ImageIndex = SystemImageListManager.GetIconIndex(lvi.Tag, False, False)
            Next
            Event1.Set()
        End If
    End Sub
    ''' <summary>
    ''' The ImageIndex values from SystemImageListManager.GetIconIndex need these image lists on
    ''' lv1, so they are attached each time the list becomes visible.
    ''' </summary>
    Private Sub lv1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv1.VisibleChanged
        If lv1.Visible = True Then
            SystemImageListManager.SetListViewImageList(lv1, True, False)
            SystemImageListManager.SetListViewImageList(lv1, False, False)
        End If
    End Sub
    ''' <summary>
    ''' Only a folder item navigates, by expanding its node in the tree; double-clicking a file does
    ''' nothing.
    ''' </summary>
    Private Sub lv1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv1.DoubleClick
        If lv1.SelectedItems.Count = 0 Then Exit Sub
        Dim TempItem As CShItem
        TempItem = CType(lv1.SelectedItems(0).Tag, CShItem)
        If TempItem.IsFolder Then
            ExpTree.ExpandANode(TempItem)
        End If
    End Sub
    ''' <summary>
    ''' Enter on the list acts like a double-click on the first selected item.
    ''' </summary>
    Private Sub lv1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lv1.KeyDown
        If e.KeyCode = Keys.Enter Then
            lv1_DoubleClick(sender, e)
        End If
    End Sub
End Class
