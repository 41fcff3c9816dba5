' Shows a file picker for one of four kinds of file, chosen by the caller through the shared
' OpenType before the form is shown. On load it sets the caption and prompt for that kind and
' expands the shell tree to a starting folder. Each node selected in the tree fills the list with
' that folder's subfolders, then its files. Icons are then loaded again on a helper thread that
' hands the work back to the UI thread. Double-click or Enter on a file checks its name against
' OpenType, stores the path in the shared OutDir and closes; the caller reads OutDir after
' closing, where an empty string means cancelled or nothing chosen.
Imports System.IO
Public Class OpenProject
    ''' <summary>
    ''' Picks the form's caption, its prompt and the file-name test that lv1_DoubleClick applies.
    ''' </summary>
    Enum TipoApertura
        IniFile = 0
        LogFile = 1
        RawFile = 2
        ExeFile = 3
    End Enum
    ''' <summary>
    ''' Cleared on every load and on cancel, and set only when an accepted file is chosen, so it
    ''' must be read after the form closes.
    ''' </summary>
    Private Shared mOutDir As String = ""
    Public Shared Property OutDir() As String
        Get
            Return mOutDir
        End Get
        Set(ByVal value As String)
            mOutDir = value
        End Set
    End Property
    Private Shared mOpenType As TipoApertura
    Public Shared Property OpenType() As TipoApertura
        Get
            Return mOpenType
        End Get
        Set(ByVal value As TipoApertura)
            mOpenType = value
        End Set
    End Property
    ''' <summary>
    ''' Last folder reached, from the start folder, a tree selection or typed text;
    ''' FolderTxt_KeyDown expands it again when the box holds a shortened path.
    ''' </summary>
    Private directory As String
    ''' <summary>
    ''' Never assigned, so it holds the default DateTime; an item whose LastWriteTime equals it gets
    ''' a blank date column.
    ''' </summary>
    Private testTime As DateTime
    ''' <summary>
    ''' Runs the steps in order, so the type-specific folders for raw and log files are expanded
    ''' after the default one. Any exception shows a single error box and leaves the form open.
    ''' </summary>
    Private Sub OpenProject_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Select Case OpenType
                Case TipoApertura.IniFile
                    Me.Text = "Open vo-CE Project"
                    Label2.Text = "Select a vo-CE project ( *.ini)"
                Case TipoApertura.LogFile
                    Me.Text = "Open log file"
                    Label2.Text = "Select a log file (*.log or *.log.old)"
                Case TipoApertura.RawFile
                    Me.Text = "Open raw file"
                    Label2.Text = "Select an audio file (*.raw)"
                Case TipoApertura.ExeFile
                    Me.Text = "Open exe file"
                    Label2.Text = "Select vo-CE application (Vo-CE.exe)"
            End Select
            ExpTree.RefreshTree(ExpTreeLib.CShItem.GetCShItem(Environment.SpecialFolder.Desktop.ToString))
            directory = System.Environment.GetFolderPath( _
                      Environment.SpecialFolder.Personal)

            directory = System.IO.Path.Combine(directory, "vo-CE Tools\My vo-CE installations")
            If IO.Directory.Exists(directory) Then
                ' Long paths keep only the drive and the last two folders. For example
                ' "C:\Data\Projects\Audio\Samples\Set1" is 35 characters with six parts, so it
                ' shows as "C:\...\Samples\Set1".
                If directory.Length < 32 Or directory.Split("\"c).Length <= 2 Then
                    FolderTxt.Text = directory
                Else
                    ' The first backslash marks the end of the drive. The second-to-last backslash
                    ' is found in the path cut at its last one, so the text after it holds the
                    ' last two names.
                    Dim pos As Integer = directory.IndexOf("\")
                    Dim drive As String = directory.Substring(0, pos)
                    pos = directory.LastIndexOf("\")
                    Dim orig As String = directory.Substring(0, pos)
                    pos = orig.LastIndexOf("\")
                    orig = directory.Substring(pos + 1, directory.Length - pos - 1)
                    FolderTxt.Text = drive & "\...\" & orig
                End If
                ExpTree.ExpandANode(directory)
            Else
                ExpTree.ExpandANode(Environment.SpecialFolder.Desktop.ToString)
            End If
            If OpenType = TipoApertura.RawFile Then
                If StoreSoundSamples.Folder <> "" Then
                    ExpTree.ExpandANode(StoreSoundSamples.Folder)
                Else
                    ExpTree.ExpandANode(UtilityRibbonMenu.Directory)
                End If
            End If
            If OpenType = TipoApertura.LogFile And ViewLog.FileName <> "" Then
                ExpTree.ExpandANode(IO.Path.GetDirectoryName(ViewLog.FileName))
            End If
            ' Clears any OutDir value left by an earlier use of the form.
            mOutDir = ""
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error initializing Open Project")
        End Try
    End Sub


    ''' <summary>
    ''' An empty OutDir tells the caller that no file was chosen.
    ''' </summary>
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBut.Click
        mOutDir = ""
        Me.Close()
    End Sub
    ''' <summary>
    ''' The path box is refreshed in both branches, so it follows the tree even for an empty folder.
    ''' </summary>
    Private Sub AfterNodeSelect(ByVal pathName As String, ByVal CSI As ExpTreeLib.CShItem) Handles ExpTree.ExpTreeNodeSelected
        Try
            directory = pathName
            Dim al As ArrayList 'uses ArrayList.AddRange to merge sorted subsets
            Dim filesAL As New ArrayList
            ' My Computer lists only its drives and folders, so filesAL stays empty there.
            If CSI.DisplayName.Equals(ExpTreeLib.CShItem.strMyComputer) Then
                al = CSI.GetDirectories(True)
            Else
                al = CSI.GetDirectories(True)
                filesAL = CSI.GetFiles
            End If

            Dim count As Integer = al.Count + filesAL.Count

            If count > 0 Then
                ' Each list is sorted on its own and then appended, so all folders come before all
                ' files.
                al.Sort()
                filesAL.Sort()
                If pathName.Length < 32 Or pathName.Split("\"c).Length <= 2 Then
                    FolderTxt.Text = pathName
                Else
                    Dim pos As Integer = pathName.IndexOf("\")
                    Dim drive As String = pathName.Substring(0, pos)
                    pos = pathName.LastIndexOf("\")
                    Dim orig As String = pathName.Substring(0, pos)
                    pos = orig.LastIndexOf("\")
                    orig = pathName.Substring(pos + 1, pathName.Length - pos - 1)
                    FolderTxt.Text = drive & "\...\" & orig
                End If
                Dim alCombined As New ArrayList(count)
                alCombined.AddRange(al)
                alCombined.AddRange(filesAL)

                lv1.BeginUpdate()
                lv1.Items.Clear()

                For Each cshi As ExpTreeLib.CShItem In alCombined
                    Dim lvi As New ListViewItem(cshi.DisplayName)
                    With lvi
                        ' Only plain file-system files get a size; disks and folders get an empty
                        ' cell, so the columns stay aligned.
                        If Not cshi.IsDisk And cshi.IsFileSystem And Not cshi.IsFolder Then
                            ' Sizes over 1024 bytes show in whole KB, so 5000 bytes gives 4.88,
                            ' shown as "5 KB". Smaller sizes show in bytes, for example "0 Bytes".
                            If cshi.Length > 1024 Then
                                .SubItems.Add(Format(cshi.Length / 1024, "#,### KB"))
                            Else
                                .SubItems.Add(Format(cshi.Length, "##0 Bytes"))
                            End If
                        Else
                            .SubItems.Add("")
                        End If
                        .SubItems.Add(cshi.TypeName)
                        If cshi.IsDisk Then
                            .SubItems.Add("")
                        Else
                            If cshi.LastWriteTime = testTime Then
                                .SubItems.Add("")
                            Else
                                .SubItems.Add(cshi.LastWriteTime)
                            End If
                        End If
                        .ImageIndex = ExpTreeLib.SystemImageListManager.GetIconIndex(cshi, False, False)
                        ' The shell item kept in Tag is what DoLoadLv and lv1_DoubleClick read
                        ' back.
                        .Tag = cshi
                    End With
                    lv1.Items.Add(lvi)
                Next
                lv1.EndUpdate()
                ' Starts only after EndUpdate, so the helper thread sees the finished list.
                LoadLV1Images() ' get the image
            Else
                lv1.Items.Clear()
                If pathName.Length < 32 Or pathName.Split("\"c).Length <= 2 Then
                    FolderTxt.Text = pathName
                Else
                    Dim pos As Integer = pathName.IndexOf("\")
                    Dim drive As String = pathName.Substring(0, pos)
                    pos = pathName.LastIndexOf("\")
                    Dim orig As String = pathName.Substring(0, pos)
                    pos = orig.LastIndexOf("\")
                    orig = pathName.Substring(pos + 1, pathName.Length - pos - 1)
                    FolderTxt.Text = drive & "\...\" & orig
                End If
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error expanding treeview.")
        End Try
    End Sub
    ''' <summary>
    ''' Starts signalled. It is reset when an icon load begins and set again once DoLoadLv has
    ''' handled every item.
    ''' </summary>
    Private Shared Event1 As New System.Threading.ManualResetEvent(True)
    Private Sub LoadLV1Images()
        ' Start off a thread to asynch load the SHFI structures.
        Dim th As New System.Threading.Thread(AddressOf DoLoadLv)
        ' The thread is STA because the shell icon calls are made through it.
        th.SetApartmentState( _
                      System.Threading.ApartmentState.STA)
        Event1.Reset()
        th.Start()
    End Sub
    Private Delegate Sub DelegatDoLoadLv()
    Private Sub DoLoadLv()
        ' Called on the helper thread, this re-enters itself on the UI thread through Invoke and
        ' blocks until the loop ends, so the list items are only touched on the UI thread.
        If Me.InvokeRequired Then
            Me.Invoke(New DelegatDoLoadLv(AddressOf DoLoadLv))
        Else
            For Each lvi As ListViewItem In lv1.Items
                Dim sfi As ExpTreeLib.CShItem = _
                    CType(lvi.Tag, ExpTreeLib.CShItem)
                lvi.ImageIndex = ExpTreeLib.SystemImageListManager.GetIconIndex(sfi, False, False)
                lvi.Tag = sfi
            Next
            Event1.Set()
        End If
    End Sub
    ''' <summary>
    ''' Each time the list becomes visible, the shared system image lists are attached again, once
    ''' with the second argument True and once with it False.
    ''' </summary>
    Private Sub lv1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv1.VisibleChanged
        If lv1.Visible Then
            ExpTreeLib.SystemImageListManager. _
                SetListViewImageList( _
                    lv1, True, False)
            ExpTreeLib.SystemImageListManager. _
                SetListViewImageList( _
                    lv1, False, False)
        End If
    End Sub
    Private Sub FolderTxt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FolderTxt.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The box may show the folder shortened with "\...\": the folder selected is kept then.
            If Not FolderTxt.Text.Contains("\...\") Then directory = FolderTxt.Text
            ' Typed text replaces directory before this check, so a missing path stays in
            ' directory even though only a warning is shown.
            If IO.Directory.Exists(directory) Then
                ExpTree.ExpandANode(directory)
            Else
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "The path doesn't exist.")
            End If
        End If
    End Sub
    ''' <summary>
    ''' A darker background marks the path box while it has focus; Folder_Leave restores it.
    ''' </summary>
    Private Sub Folder_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles FolderTxt.Enter
        DirectCast(sender, TextBox).BackColor = System.Drawing.Color.DarkGray
    End Sub
    Private Sub Folder_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles FolderTxt.Leave
        DirectCast(sender, TextBox).BackColor = System.Drawing.Color.SlateGray
    End Sub

    ''' <summary>
    ''' Enter on the Cancel button acts like a click.
    ''' </summary>
    Private Sub Cancel_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CancelBut.KeyDown
        If e.KeyCode = Keys.Enter Then
            Cancel_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Only the first selected item is used. Folders are opened in the tree instead of being
    ''' returned.
    ''' </summary>
    Private Sub lv1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv1.DoubleClick
        If lv1.SelectedItems.Count = 0 Then Exit Sub
        Dim myCSI As ExpTreeLib.CShItem = DirectCast(lv1.SelectedItems(0).Tag, ExpTreeLib.CShItem)
        If myCSI.IsFolder Then
            ExpTree.ExpandANode(myCSI)
        Else
            Try
                Dim ext As String = IO.Path.GetExtension(myCSI.Path)
                Select Case OpenType
                    Case TipoApertura.IniFile
                        ' The extension test ignores case, so "A.INI" is accepted.
                        If ext.ToLower <> ".ini" Then
                            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Unable to open file " & myCSI.Path & "." & vbCrLf & "Only '*.ini' files are allowed.")
                            Exit Sub
                        End If
                        mOutDir = myCSI.Path
                        Me.Close()
                    Case TipoApertura.LogFile
                        Dim log1, log2 As Boolean
                        log1 = False
                        log2 = False
                        ' An item is refused only when both tests fail. For "x.log.old",
                        ' GetExtension gives ".old", so log1 is True, but the last eight
                        ' characters match, so log2 stays False and the file is accepted.
                        If ext.ToLower <> ".log" Then log1 = True
                        ' A path too short to end in ".log.old" fails that test too.
                        If myCSI.Path.Length <= 8 OrElse myCSI.Path.Substring(myCSI.Path.Length - 8, 8).ToLower <> ".log.old" Then log2 = True
                        If log1 And log2 Then
                            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Unable to open file " & myCSI.Path & "." & vbCrLf & "Only '*.log' and '*.log.old' files are allowed.")
                            Exit Sub
                        End If
                        mOutDir = myCSI.Path
                        Me.Close()
                    Case TipoApertura.RawFile
                        If ext.ToLower <> ".raw" Then
                            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Unable to open file " & myCSI.Path & "." & vbCrLf & "Only '*.raw' files are allowed.")
                            Exit Sub
                        End If
                        mOutDir = myCSI.Path
                        Me.Close()
                    Case TipoApertura.ExeFile
                        ' The last nine characters must be exactly "Vo-CE.exe" with this case, so
                        ' "vo-ce.exe" is refused. Any longer name ending that way, such as
                        ' "MyVo-CE.exe", passes. A path of nine characters or fewer is always
                        ' refused.
                        If myCSI.Path.Length > 9 Then
                            If myCSI.Path.Substring(myCSI.Path.Length - 9, 9) <> "Vo-CE.exe" Then
                                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Unable to open file " & myCSI.Path & "." & vbCrLf & "Only 'Vo-CE.exe' files are allowed.")
                                Exit Sub
                            End If
                            mOutDir = myCSI.Path
                            Me.Close()
                        Else
                            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Unable to open file " & myCSI.Path & "." & vbCrLf & "Only 'Vo-CE.exe' files are allowed.")
                            Exit Sub
                        End If
                End Select
            Catch ex As Exception
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error in starting application")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Enter in the list acts like a double-click on the selected item.
    ''' </summary>
    Private Sub lv1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lv1.KeyDown
        If e.KeyCode = Keys.Enter Then
            lv1_DoubleClick(sender, e)
        End If
    End Sub
End Class
