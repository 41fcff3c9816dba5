' A dialog that collects a project name, a parent folder and a language, then hands the chosen
' output folder and three-letter language code to its caller through shared properties that
' outlive the form. On load it reads the distinct language codes from the "mask" table over an
' ADODB connection and pairs each with a display name. It then fills an icon combo box with them
' and opens the explorer tree on the default installations folder. Each tree selection refills the
' list view with that folder's subfolders and files and shows the path in the folder box,
' shortened when long. Create validates the inputs and closes the form only when the target folder
' does not exist yet, while Cancel clears OutDir.
Imports ADODB
Imports ExpTreeLib
Imports System.Threading
Imports System.IO

Public Class NewProject

    ''' <summary>
    ''' Folder last chosen in the tree or typed and confirmed with Enter; Create builds its path
    ''' from ExpTree.SelectedItem instead.
    ''' </summary>
    Private dirPath As String
    ''' <summary>
    ''' Maps each three-letter language code to its display name; Create also accepts only codes
    ''' that are keys here.
    ''' </summary>
    Private lantb As Hashtable
    Private MyCombo As ComboIcon
    ''' <summary>
    ''' Items whose last write time equals this value get an empty date column; with nothing
    ''' assigned it holds DateTime's default value.
    ''' </summary>
    Private testTime As DateTime

    ''' <summary>
    ''' Shared, so the caller can read the result after the form is closed; empty means no project
    ''' was chosen.
    ''' </summary>
    Private Shared mOutDir As String = ""
    ''' <summary>
    ''' Three-letter code taken from the start of the combo text, such as "ITI" for "ITI - Italian".
    ''' </summary>
    Private Shared mPrjLan As String = ""
    ''' <summary>
    ''' Reset just before the icon thread starts and set once every list item has its icon again.
    ''' </summary>
    Private Shared Event1 As New ManualResetEvent(True)

    Public Shared Property OutDir() As String
        Get
            Return mOutDir
        End Get
        Set(ByVal value As String)
            mOutDir = value
        End Set
    End Property

    Public Shared Property PrjLan() As String
        Get
            Return mPrjLan
        End Get
        Set(ByVal value As String)
            mPrjLan = value
        End Set
    End Property

#Region "NewProject_Load"
    Private Sub NewProject_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MyConn As New ADODB.Connection
        Dim Pextab As New ADODB.Recordset
        Dim SQLtab As String
        Dim i As Integer
        Dim languages As List(Of String)

        ' Leaving here skips building the combo box and the folder box.
        If Not IO.File.Exists(RibbonMenu.PathNordeRen) Then
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error loading vo-CE.mdb")
            Exit Sub
        End If

        MyConn.ConnectionString = RibbonMenu.ConnNordeRen
        MyConn.Open()
        Dim MyCmd As New ADODB.Command
        MyCmd.ActiveConnection = MyConn

        Pextab.ActiveConnection = MyConn

        lantb = New Hashtable
        lantb.Add("DUN", "Dutch")
        lantb.Add("ENG", "English")
        lantb.Add("ENU", "American")
        lantb.Add("FRF", "French")
        lantb.Add("GED", "German")
        lantb.Add("ITI", "Italian")
        lantb.Add("MNC", "Mandarin Chinese")
        lantb.Add("PLP", "Polish")
        lantb.Add("PTB", "Brazilian Portuguese")
        lantb.Add("PTP", "Portuguese")
        lantb.Add("RUR", "Russian")
        lantb.Add("SPE", "Spanish")
        lantb.Add("SWS", "Swedish")
        lantb.Add("TRT", "Turkish")

        languages = New List(Of String)

        ' Codes come from the data, so a code missing from lantb gets an empty name, e.g. "XXX -
        ' ", and image index -1.
        SQLtab = "SELECT DISTINCT [LANGUAGE] FROM mask"
        Pextab.Open(SQLtab)
        Do Until Pextab.EOF
            ' ROR is kept out of the language choices.
            If Not Pextab.Fields("LANGUAGE").Value.ToString = "ROR" Then
                languages.Add(Pextab.Fields("LANGUAGE").Value & " - " & lantb.Item(Pextab.Fields("LANGUAGE").Value))
            End If
            Pextab.MoveNext()
        Loop
        Pextab.Close()
        MyConn.Close()

        PrjNameTxt.Text = ""
        MyCombo = New ComboIcon()
        MyCombo.ImageList = ImageList

        ' The ImageList holds the flags in the order of the language codes, so a language's icon
        ' is the position of its code among them, whatever the order of the query result.
        Dim codici As New List(Of String)(lantb.Keys.Cast(Of String))
        codici.Sort()
        For i = 0 To languages.Count - 1
            ' For "ITI - Italian" the sorted codes are DUN, ENG, ENU, FRF, GED, ITI…, so its icon
            ' index is 5.
            MyCombo.Items.Add(New ComboBoxIconItem(languages.Item(i), codici.IndexOf(languages.Item(i).Substring(0, 3))))
        Next

        Me.Controls.Add(MyCombo)
        MyCombo.BringToFront()
        MyCombo.Top = 347
        MyCombo.Left = 307
        MyCombo.Height = 21
        MyCombo.Width = 202
        MyCombo.TabIndex = 5

        ' Only the text is set, not a selected item; Create reads just its first three characters.
        MyCombo.Text = "ENG - English"

        Try
            dirPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            dirPath = System.IO.Path.Combine(dirPath, "vo-CE Tools\My vo-CE installations")

            If Directory.Exists(dirPath) Then
                If dirPath.Length < 32 Or dirPath.Split("\"c).Length <= 2 Then
                    FolderTxt.Text = dirPath
                Else
                    Dim pos As Integer = dirPath.IndexOf("\")
                    Dim s1 As String = dirPath.Substring(0, pos)
                    pos = dirPath.LastIndexOf("\")
                    Dim s As String = dirPath.Substring(0, pos)
                    pos = s.LastIndexOf("\")
                    s = dirPath.Substring(pos + 1, dirPath.Length - pos - 1)
                    FolderTxt.Text = s1 & "\...\" & s
                End If
                ExpTree.ExpandANode(dirPath)
            Else
                ExpTree.ExpandANode(0)
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error initializing New Project")
        End Try
    End Sub
#End Region

#Region "Cancel_Click"
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBut.Click
        OutDir = ""
        Me.Close()
    End Sub
#End Region

#Region "AfterNodeSelect"
    ''' <summary>
    ''' Runs on every tree selection, so the list view and folder box follow the tree; the same
    ''' shortening rule as at load is applied to the path.
    ''' </summary>
    Private Sub AfterNodeSelect(ByVal pathName As String, ByVal CSI As CShItem) Handles ExpTree.ExpTreeNodeSelected
        Try
            dirPath = pathName
            Dim myFolders As ArrayList
            Dim myFiles As New ArrayList

            ' At the My Computer level only directories (drives) are listed, never files.
            If CSI.DisplayName.Equals(CShItem.strMyComputer) Then
                myFolders = CSI.GetDirectories(True)
            Else
                myFolders = CSI.GetDirectories(True)
                myFiles = CSI.GetFiles
            End If

            Dim Total As Integer = myFolders.Count + myFiles.Count
            ' With nothing to show, the list is cleared but the folder box is still updated.
            If Total > 0 Then
                myFolders.Sort()
                myFiles.Sort()

                If pathName.Length < 32 Or pathName.Split("\"c).Length <= 2 Then
                    FolderTxt.Text = pathName
                Else
                    Dim pos As Integer = pathName.IndexOf("\")
                    Dim s1 As String = pathName.Substring(0, pos)
                    pos = pathName.LastIndexOf("\")
                    Dim s As String = pathName.Substring(0, pos)
                    pos = s.LastIndexOf("\")
                    s = pathName.Substring(pos + 1, pathName.Length - pos - 1)
                    FolderTxt.Text = s1 & "\...\" & s
                End If

                ' Folders come first, then files, each group sorted on its own.
                Dim myItems As New ArrayList(Total)
                myItems.AddRange(myFolders)
                myItems.AddRange(myFiles)

                lv1.BeginUpdate()
                lv1.Items.Clear()

                For Each MyCsi As CShItem In myItems
                    Dim loopItem As New ListViewItem(MyCsi.DisplayName)

                    With loopItem
                        ' Sizes are shown only for file-system files; above 1024 bytes they are
                        ' shown in KB, e.g. 5000 bytes gives 4.88, formatted as "5 KB", while 1024
                        ' bytes stays "1024 Bytes".
                        If Not MyCsi.IsDisk And MyCsi.IsFileSystem And Not MyCsi.IsFolder Then
                            If MyCsi.Length > 1024 Then
                                .SubItems.Add(Format(MyCsi.Length / 1024, "#,### KB"))
                            Else
                                .SubItems.Add(Format(MyCsi.Length, "##0 Bytes"))
                            End If
                        Else
                            .SubItems.Add("")
                        End If

                        .SubItems.Add(MyCsi.TypeName)

                        If MyCsi.IsDisk Then
                            .SubItems.Add("")
                        ElseIf MyCsi.LastWriteTime = testTime Then
                            .SubItems.Add("")
                        Else
                            .SubItems.Add(MyCsi.LastWriteTime)
                        End If

                        ' Set now and assigned again by LoadLV1Images once the list is filled.
                        .ImageIndex = SystemImageListManager.GetIconIndex(MyCsi, False, False)

                        ' The CShItem is kept on the item so double-click and icon reloading can
                        ' reach it.
                        .Tag = MyCsi
                    End With

                    lv1.Items.Add(loopItem)

                Next

                lv1.EndUpdate()

                LoadLV1Images()

            Else

                lv1.Items.Clear()

                If pathName.Length < 32 Or pathName.Split("\"c).Length <= 2 Then
                    FolderTxt.Text = pathName
                Else
                    Dim pos As Integer = pathName.IndexOf("\")
                    Dim s1 As String = pathName.Substring(0, pos)
                    pos = pathName.LastIndexOf("\")
                    Dim s As String = pathName.Substring(0, pos)
                    pos = s.LastIndexOf("\")
                    s = pathName.Substring(pos + 1, pathName.Length - pos - 1)
                    FolderTxt.Text = s1 & "\...\" & s
                End If
            End If

        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error expanding treeview.")
        End Try
    End Sub
#End Region

#Region "TextBox1_KeyDown"
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FolderTxt.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The box may show the folder shortened with "\...\": the folder selected is kept then.
            If Not FolderTxt.Text.Contains("\...\") Then dirPath = FolderTxt.Text
            If Directory.Exists(dirPath) Then
                ExpTree.ExpandANode(dirPath)
            Else
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "The path doesn't exist.")
            End If
        End If
    End Sub
#End Region

#Region "Create_Click"
    ''' <summary>
    ''' Checks run in order (name, language present, at least three characters, known code) and each
    ''' failure exits early. No folder is created here: the form only records OutDir and PrjLan and
    ''' closes.
    ''' </summary>
    Private Sub Create_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CreateBut.Click

        If PrjNameTxt.Text <> "" Then
            Try
                If String.IsNullOrEmpty(MyCombo.Text) Then
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Insert a language.")
                    Exit Sub
                End If

                If MyCombo.Text.Length < 3 Then
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Insert a language among those proposed.")
                    Exit Sub
                End If

                If Not lantb.ContainsKey(MyCombo.Text.Substring(0, 3)) Then
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Insert a language among those proposed.")
                    Exit Sub
                End If

                ' The literal text "Desktop" maps to the desktop folder; otherwise the tree
                ' selection is used, because the box may show a shortened path.
                If FolderTxt.Text = "Desktop" Then
                    OutDir = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), PrjNameTxt.Text)
                Else
                    OutDir = IO.Path.Combine(ExpTree.SelectedItem.Path, PrjNameTxt.Text)
                End If

                ' An existing folder is refused; OutDir and the name are cleared and the dialog
                ' stays open.
                If Directory.Exists(OutDir) Then
                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "A project with this name already exists.")
                    OutDir = ""
                    PrjNameTxt.Text = ""
                Else
                    PrjLan = MyCombo.Text.Substring(0, 3)
                    Me.Close()
                End If

            Catch ex As Exception
                ' Any exception also clears OutDir, so the caller sees no project.
                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error creating project. " & ex.Message)
                OutDir = ""
                PrjNameTxt.Text = ""
            End Try
        Else
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Enter a project name.")
        End If
    End Sub
#End Region

#Region "Key_Down"
    ''' <summary>
    ''' Enter on either button acts like a click by calling the click handler directly.
    ''' </summary>
    Private Sub Cancel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CancelBut.KeyDown
        If e.KeyCode = Keys.Enter Then
            Cancel_Click(sender, e)
        End If
    End Sub

    Private Sub Create_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CreateBut.KeyDown
        If e.KeyCode = Keys.Enter Then
            Create_Click(sender, e)
        End If
    End Sub
#End Region

    Private Sub LoadLV1Images()
        'Load the images for the listview items through a background thread
        Dim Ts As New ThreadStart(AddressOf DoLoadLv)
        Dim T As New Thread(Ts)
        ' The thread is set to STA before it starts, as apartment state cannot be changed once it
        ' runs.
        T.SetApartmentState(ApartmentState.STA)
        Event1.Reset()
        T.Start()
    End Sub

    Private Delegate Sub DelegatDoLoadLv()

    Private Sub DoLoadLv()
        ' The worker thread only marshals to the UI thread; Invoke blocks it until the loop below
        ' has finished there.
        If Me.InvokeRequired = True Then
            Me.Invoke(New DelegatDoLoadLv(AddressOf DoLoadLv))
        Else
            For Each lvi As ListViewItem In lv1.Items
                ' Each icon index is taken again from the CShItem stored in the item's Tag.
                lvi.ImageIndex = SystemImageListManager.GetIconIndex(lvi.Tag, False, False)
            Next
            Event1.Set()
        End If
    End Sub

    Private Sub lv1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv1.VisibleChanged

        If lv1.Visible = True Then
            'set the imagelists
            SystemImageListManager.SetListViewImageList(lv1, True, False)
            SystemImageListManager.SetListViewImageList(lv1, False, False)
        End If
    End Sub

    Private Sub Folder_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles FolderTxt.Enter
        CType(sender, TextBox).BackColor = Color.DarkGray
    End Sub

    Private Sub Folder_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles FolderTxt.Leave
        CType(sender, TextBox).BackColor = Color.SlateGray
    End Sub

    ''' <summary>
    ''' Only folders are opened, by expanding their tree node; files are ignored, and with several
    ''' selected only the first counts.
    ''' </summary>
    Private Sub lv1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv1.DoubleClick

        If lv1.SelectedItems.Count = 0 Then Exit Sub

        Dim CSI As CShItem = lv1.SelectedItems(0).Tag

        If CSI.IsFolder Then
            ExpTree.ExpandANode(CSI)
        End If

    End Sub

    ''' <summary>
    ''' Enter in the list view opens the folder just as a double-click does.
    ''' </summary>
    Private Sub lv1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lv1.KeyDown
        If e.KeyCode = Keys.Enter Then
            lv1_DoubleClick(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The image is chosen by the item's own position in ImageList.
    ''' </summary>
    Private Sub LanComboBox_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        ' Do nothing if Index = -1. 
        If e.Index <> -1 Then
            e.Graphics.DrawImage(ImageList.Images(e.Index), e.Bounds.Left, e.Bounds.Top)
        End If

    End Sub

    Private Sub LanComboBox_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs)
        ' Every item is sized to one ImageList image.
        e.ItemHeight = ImageList.ImageSize.Height
        e.ItemWidth = ImageList.ImageSize.Width
    End Sub


End Class
