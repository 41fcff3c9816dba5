' Stand-in for ExpTreeLib (an Explorer-style folder tree over the Windows shell), which no package
' registry serves: ExpTree, CShItem and SystemImageListManager over this machine's real file
' system. The tree's root is the Desktop, holding the Documents folder and My Computer (the file
' system's roots). Only the members vo-CE Tools calls.
Imports System.IO

Namespace ExpTreeLib

    ''' <summary>A folder or file of the tree: the Desktop, My Computer, a disk, a folder or a file.</summary>
    Public Class CShItem
        Implements IComparable

        Public Shared ReadOnly strMyComputer As String = "My Computer"
        Friend Const DesktopName As String = "Desktop"

        Private ReadOnly mPath As String
        Private ReadOnly mDisplayName As String
        Private ReadOnly mKind As Integer ' 0 desktop, 1 my computer, 2 disk, 3 folder, 4 file

        Private Sub New(ByVal path As String, ByVal displayName As String, ByVal kind As Integer)
            mPath = path
            mDisplayName = displayName
            mKind = kind
        End Sub

        ''' <summary>The item of a path, or of the names "Desktop" and "My Computer".</summary>
        Public Shared Function GetCShItem(ByVal path As String) As CShItem
            If path = DesktopName Then Return New CShItem(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), DesktopName, 0)
            If path = strMyComputer Then Return New CShItem("", strMyComputer, 1)
            path = NormalPath(path)
            For Each d As DriveInfo In DriveInfo.GetDrives()
                If d.Name = path Then Return New CShItem(d.Name, d.Name, 2)
            Next
            If Directory.Exists(path) Then Return New CShItem(path, IO.Path.GetFileName(path), 3)
            Return New CShItem(path, IO.Path.GetFileName(path), 4)
        End Function

        Friend Shared Function NormalPath(ByVal path As String) As String
            path = path.Replace("\"c, IO.Path.DirectorySeparatorChar)
            If path.Length > 1 Then path = path.TrimEnd(IO.Path.DirectorySeparatorChar)
            Return path
        End Function

        Public ReadOnly Property Path As String
            Get
                Return mPath
            End Get
        End Property

        Public ReadOnly Property DisplayName As String
            Get
                Return mDisplayName
            End Get
        End Property

        Public ReadOnly Property IsFolder As Boolean
            Get
                Return mKind <> 4
            End Get
        End Property

        Public ReadOnly Property IsDisk As Boolean
            Get
                Return mKind = 2
            End Get
        End Property

        Public ReadOnly Property IsFileSystem As Boolean
            Get
                Return mKind >= 2
            End Get
        End Property

        Public ReadOnly Property Length As Long
            Get
                If mKind = 4 AndAlso File.Exists(mPath) Then Return New FileInfo(mPath).Length
                Return 0
            End Get
        End Property

        ''' <summary>
        ''' Built from the extension in this stub, e.g. report.txt gives "TXT File", where
        ''' ExpTreeLib reports the shell's own type name.
        ''' </summary>
        Public ReadOnly Property TypeName As String
            Get
                Select Case mKind
                    Case 0, 1 : Return "System Folder"
                    Case 2 : Return "Local Disk"
                    Case 3 : Return "File Folder"
                End Select
                Dim ext As String = IO.Path.GetExtension(mPath)
                If ext = "" Then Return "File"
                Return ext.TrimStart("."c).ToUpper() & " File"
            End Get
        End Property

        Public ReadOnly Property LastWriteTime As DateTime
            Get
                If mKind = 3 Then Return Directory.GetLastWriteTime(mPath)
                If mKind = 4 AndAlso File.Exists(mPath) Then Return File.GetLastWriteTime(mPath)
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' doRefresh is ignored in this stub, so the disk is read afresh on every call, where
        ''' ExpTreeLib can return the children it already holds.
        ''' </summary>
        Public Function GetDirectories(Optional ByVal doRefresh As Boolean = True) As ArrayList
            Dim list As New ArrayList
            Select Case mKind
                Case 0
                    Dim docs As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                    If Directory.Exists(docs) Then list.Add(New CShItem(docs, IO.Path.GetFileName(docs), 3))
                    list.Add(New CShItem("", strMyComputer, 1))
                    If Directory.Exists(mPath) Then AddFolders(list, mPath)
                Case 1
                    For Each d As DriveInfo In DriveInfo.GetDrives()
                        If d.Name = "/" OrElse d.Name.Length <= 3 Then list.Add(New CShItem(d.Name, d.Name, 2))
                    Next
                Case 2, 3
                    AddFolders(list, mPath)
            End Select
            Return list
        End Function

        Private Shared Sub AddFolders(ByVal list As ArrayList, ByVal folder As String)
            Try
                For Each d As String In Directory.GetDirectories(folder)
                    list.Add(New CShItem(d, IO.Path.GetFileName(d), 3))
                Next
            Catch ex As UnauthorizedAccessException
            End Try
        End Sub

        Public Function GetFiles() As ArrayList
            Dim list As New ArrayList
            If mKind <> 1 AndAlso Directory.Exists(mPath) Then
                Try
                    For Each f As String In Directory.GetFiles(mPath)
                        list.Add(New CShItem(f, IO.Path.GetFileName(f), 4))
                    Next
                Catch ex As UnauthorizedAccessException
                End Try
            End If
            Return list
        End Function

        Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            Return String.Compare(mDisplayName, CType(obj, CShItem).mDisplayName, StringComparison.OrdinalIgnoreCase)
        End Function

        Public Overrides Function ToString() As String
            Return mDisplayName
        End Function
    End Class

    ''' <summary>Two icons, a folder and a file, for the lists beside the tree.</summary>
    Public Class SystemImageListManager
        Private Shared mSmall As ImageList
        Private Shared mLarge As ImageList

        Private Shared Function MakeList(ByVal size As Integer) As ImageList
            Dim il As New ImageList With {.ImageSize = New Size(size, size), .ColorDepth = ColorDepth.Depth32Bit}
            For Each c As Color In New Color() {Color.Goldenrod, Color.WhiteSmoke}
                Dim bmp As New Bitmap(size, size, Imaging.PixelFormat.Format32bppArgb)
                Using g As Graphics = Graphics.FromImage(bmp)
                    Using b As New SolidBrush(c)
                        g.FillRectangle(b, 1, size \ 5, size - 2, size - size \ 5 - 1)
                    End Using
                    g.DrawRectangle(Pens.DimGray, 1, size \ 5, size - 3, size - size \ 5 - 2)
                End Using
                il.Images.Add(bmp)
            Next
            Return il
        End Function

        ''' <summary>
        ''' Only two indexes in this stub, 0 for any folder or Nothing and 1 for any file, with
        ''' getOpenIcon and getSelectedIcon ignored, where ExpTreeLib hands back the item's own icon
        ''' from the Windows system image list.
        ''' </summary>
        Public Shared Function GetIconIndex(ByVal item As CShItem, ByVal getOpenIcon As Boolean, Optional ByVal getSelectedIcon As Boolean = False) As Integer
            If item Is Nothing OrElse item.IsFolder Then Return 0
            Return 1
        End Function

        ''' <summary>
        ''' forceLoad is ignored, and the lists hold just the two drawn icons rather than the system
        ''' image list.
        ''' </summary>
        Public Shared Sub SetListViewImageList(ByVal lv As ListView, ByVal forLargeIcons As Boolean, ByVal forceLoad As Boolean)
            If forLargeIcons Then
                If mLarge Is Nothing Then mLarge = MakeList(32)
                lv.LargeImageList = mLarge
            Else
                If mSmall Is Nothing Then mSmall = MakeList(16)
                lv.SmallImageList = mSmall
            End If
        End Sub

        Friend Shared Sub SetTreeViewImageList(ByVal tv As TreeView)
            If mSmall Is Nothing Then mSmall = MakeList(16)
            tv.ImageList = mSmall
        End Sub
    End Class

    ''' <summary>The folder tree: folders load when a node expands; selecting one raises ExpTreeNodeSelected.</summary>
    Public Class ExpTree
        Inherits UserControl

        Public Enum StartDir
            Desktop = 0
            MyComputer = 17
            Personal = 5
        End Enum

        Public Event ExpTreeNodeSelected(ByVal pathName As String, ByVal CSI As CShItem)

        Private WithEvents tv As New TreeView
        Private mStart As StartDir = StartDir.Desktop

        Public Sub New()
            tv.Dock = DockStyle.Fill
            tv.HideSelection = False
            SystemImageListManager.SetTreeViewImageList(tv)
            Controls.Add(tv)
            RefreshTree(Nothing)
        End Sub

        ''' <summary>
        ''' Stored but never read by RefreshTree in this stub, so the tree is always rooted at the
        ''' Desktop, while ExpTreeLib roots it at the chosen folder.
        ''' </summary>
        Public Property StartUpDirectory As StartDir
            Get
                Return mStart
            End Get
            Set(ByVal value As StartDir)
                mStart = value
            End Set
        End Property

        Public Property ShowRootLines As Boolean
            Get
                Return tv.ShowRootLines
            End Get
            Set(ByVal value As Boolean)
                tv.ShowRootLines = value
            End Set
        End Property

        Public ReadOnly Property SelectedItem As CShItem
            Get
                If tv.SelectedNode Is Nothing Then Return Nothing
                Return CType(tv.SelectedNode.Tag, CShItem)
            End Get
        End Property

        Public Sub RefreshTree(Optional ByVal rootItem As CShItem = Nothing)
            If rootItem Is Nothing Then rootItem = CShItem.GetCShItem(CShItem.DesktopName)
            tv.Nodes.Clear()
            Dim root As TreeNode = MakeNode(rootItem)
            tv.Nodes.Add(root)
            root.Expand()
        End Sub

        Private Shared Function MakeNode(ByVal item As CShItem) As TreeNode
            Dim node As New TreeNode(item.DisplayName) With {.Tag = item, .ImageIndex = 0, .SelectedImageIndex = 0}
            node.Nodes.Add(New TreeNode(""))
            Return node
        End Function

        Private Shared Sub Fill(ByVal node As TreeNode)
            If node.Nodes.Count = 1 AndAlso node.Nodes(0).Tag Is Nothing Then
                node.Nodes.Clear()
                Dim dirs As ArrayList = CType(node.Tag, CShItem).GetDirectories(True)
                If CType(node.Tag, CShItem).DisplayName <> CShItem.strMyComputer Then dirs.Sort()
                For Each item As CShItem In dirs
                    node.Nodes.Add(MakeNode(item))
                Next
            End If
        End Sub

        Private Sub tv_BeforeExpand(ByVal sender As Object, ByVal e As TreeViewCancelEventArgs) Handles tv.BeforeExpand
            Fill(e.Node)
        End Sub

        Private Sub tv_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles tv.AfterSelect
            Dim item As CShItem = CType(e.Node.Tag, CShItem)
            RaiseEvent ExpTreeNodeSelected(item.Path, item)
        End Sub

        Private Sub SelectNode(ByVal node As TreeNode)
            If tv.SelectedNode Is node Then
                tv_AfterSelect(tv, New TreeViewEventArgs(node))
            Else
                tv.SelectedNode = node
            End If
            node.Expand()
            node.EnsureVisible()
        End Sub

        ''' <summary>Opens the tree down to a folder (through My Computer) and selects it.</summary>
        Public Function ExpandANode(ByVal path As String) As Boolean
            If tv.Nodes.Count = 0 Then RefreshTree()
            Dim root As TreeNode = tv.Nodes(0)
            If path = CShItem.DesktopName Then
                SelectNode(root)
                Return True
            End If
            path = CShItem.NormalPath(path)
            If Not Directory.Exists(path) Then Return False
            Fill(root)
            Dim node As TreeNode = Nothing
            For Each n As TreeNode In root.Nodes
                If CType(n.Tag, CShItem).DisplayName = CShItem.strMyComputer Then node = n
            Next
            If node Is Nothing Then Return False
            Dim full As String = IO.Path.GetFullPath(path)
            Do
                Fill(node)
                node.Expand()
                Dim nextNode As TreeNode = Nothing
                For Each n As TreeNode In node.Nodes
                    Dim p As String = CType(n.Tag, CShItem).Path
                    Dim withSep As String = If(p.EndsWith(IO.Path.DirectorySeparatorChar), p, p & IO.Path.DirectorySeparatorChar)
                    If full = p OrElse full.StartsWith(withSep) Then
                        If nextNode Is Nothing OrElse p.Length > CType(nextNode.Tag, CShItem).Path.Length Then nextNode = n
                    End If
                Next
                If nextNode Is Nothing Then Exit Do
                node = nextNode
                If CType(node.Tag, CShItem).Path = full Then Exit Do
            Loop
            SelectNode(node)
            Return True
        End Function

        Public Function ExpandANode(ByVal item As CShItem) As Boolean
            If item.DisplayName = CShItem.strMyComputer OrElse item.DisplayName = CShItem.DesktopName Then
                If tv.Nodes.Count = 0 Then RefreshTree()
                Fill(tv.Nodes(0))
                For Each n As TreeNode In tv.Nodes(0).Nodes
                    If CType(n.Tag, CShItem).DisplayName = item.DisplayName Then
                        SelectNode(n)
                        Return True
                    End If
                Next
                SelectNode(tv.Nodes(0))
                Return True
            End If
            Return ExpandANode(item.Path)
        End Function

        Public Function ExpandANode(ByVal index As Integer) As Boolean
            If tv.Nodes.Count = 0 Then RefreshTree()
            If index < 0 OrElse index >= tv.Nodes.Count Then Return False
            SelectNode(tv.Nodes(index))
            Return True
        End Function
    End Class

End Namespace
