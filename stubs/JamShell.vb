' Stand-in for Jam Software's ShellBrowser ShellTreeView and its ShellFolder enum (namespace Jam.Shell),
' written from what RACPro calls: frmOpen.Designer.vb sets the designer properties, frmOpen.vb calls
' ClearRoots, AddRoot, Nodes(0).Expand, SelectedPath (get and set) and handles AfterSelect.
'
' Behaviour: a TreeView of the file system's folders. Each node's Tag (and Name) is the folder's full
' path. A folder's sub-folders are read when its node is first expanded; until then a node that has
' sub-folders carries one placeholder child so it shows an expand box. Hidden folders (Hidden
' attribute, or a name starting with "." on Unix) are not listed, but setting SelectedPath to one
' still finds it.
'
' ShellFolder on this platform (documented choice, as there is no Windows shell namespace):
'   UserHome (-1) -> the user's home folder (Environment.SpecialFolder.UserProfile, i.e. $HOME)
'   Desktop  (0)  -> the top of the namespace, the file-system root "/" (on Windows the system drive)
'   Personal (5)  -> the user's Documents folder (MyDocuments; $HOME when that is empty)
'   Drives  (17)  -> the file-system root, like Desktop
'   None   (255)  -> no folder; the designer's value for RootedAt and SpecialFolder
Option Strict On
Imports System.ComponentModel
Imports System.IO
Imports System.Linq

Namespace Jam.Shell

    ''' <summary>Well-known folders. See the file header for what each means here.</summary>
    Public Enum ShellFolder
        UserHome = -1
        Desktop = 0
        Personal = 5
        Drives = 17
        None = 255
    End Enum

    ''' <summary>A TreeView that lists the file system's folders, loading them lazily.</summary>
    Public Class ShellTreeView
        Inherits TreeView
        Implements ISupportInitialize

        Private Const PlaceholderKey As String = "<placeholder>"
        Private ReadOnly _roots As New List(Of String)
        Private _initializing As Boolean
        Private _rootedAt As ShellFolder = ShellFolder.None
        Private _rootedAtFolder As String = ""
        Private _pendingSelectedPath As String
        Private _treeMenu As ContextMenuStrip

        Public Sub New()
            HideSelection = False
        End Sub

        ' ---- designer properties ------------------------------------------------------------

        ''' <summary>When True, dragging a node starts a file drop of its folder path.</summary>
        Public Property AllowDrag As Boolean

        ''' <summary>When False (the default) the tree fills itself with the default roots (see
        ''' RootedAt) when initialisation ends; when True it stays empty until AddRoot.</summary>
        Public Property NoFillOnStartup As Boolean

        ''' <summary>Roots the tree at one well-known folder. Setting a value other than None
        ''' (outside designer initialisation) replaces the roots with that folder.</summary>
        Public Property RootedAt As ShellFolder
            Get
                Return _rootedAt
            End Get
            Set(value As ShellFolder)
                _rootedAt = value
                If Not _initializing AndAlso value <> ShellFolder.None Then
                    ClearRoots()
                    AddRoot(value)
                End If
            End Set
        End Property

        ''' <summary>Roots the tree at a folder given by path. A non-empty value (outside designer
        ''' initialisation) replaces the roots with that folder; it wins over RootedAt.</summary>
        Public Property RootedAtFileSystemFolder As String
            Get
                Return _rootedAtFolder
            End Get
            Set(value As String)
                _rootedAtFolder = If(value, "")
                If Not _initializing AndAlso _rootedAtFolder <> "" Then
                    ClearRoots()
                    AddRoot(_rootedAtFolder)
                End If
            End Set
        End Property

        ''' <summary>When True the right-click menu is shown (see ShowContextMenu).</summary>
        Public Property ShellContextMenu As Boolean

        ''' <summary>When True, files dropped on a folder node are copied into that folder.</summary>
        Public Property ShellDragDrop As Boolean
            Get
                Return _shellDragDrop
            End Get
            Set(value As Boolean)
                _shellDragDrop = value
                If value Then AllowDrop = True
            End Set
        End Property
        Private _shellDragDrop As Boolean

        ''' <summary>Text colour for folders with the Compressed attribute (Empty: normal colour).</summary>
        Public Property ShowColorCompressed As Color = Color.Empty

        ''' <summary>Text colour for folders with the Encrypted attribute (Empty: normal colour).</summary>
        Public Property ShowColorEncrypted As Color = Color.Empty

        ''' <summary>When True (or ShellContextMenu is True) right-clicking a node shows a menu with
        ''' Refresh and Copy Path.</summary>
        Public Property ShowContextMenu As Boolean

        ''' <summary>When True, AddRoot of the home folder or file-system root is followed by a root
        ''' for the user's trash folder (~/.local/share/Trash/files) if it exists.</summary>
        Public Property ShowRecycleBin As Boolean

        ''' <summary>The well-known folder that is selected, or None. Setting a well-known folder
        ''' selects it like SelectedPath.</summary>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property SpecialFolder As ShellFolder
            Get
                Dim sel = SelectedPath
                If sel = "" Then Return ShellFolder.None
                For Each f In New ShellFolder() {ShellFolder.UserHome, ShellFolder.Personal, ShellFolder.Desktop}
                    If PathEquals(FolderPath(f), sel) Then Return f
                Next
                Return ShellFolder.None
            End Get
            Set(value As ShellFolder)
                If value = ShellFolder.None Then Return
                Dim p = FolderPath(value)
                If p <> "" Then SelectedPath = p
            End Set
        End Property

        ' ---- roots ----------------------------------------------------------------------------

        ''' <summary>The path a ShellFolder stands for on this machine ("" for None).</summary>
        Public Shared Function FolderPath(folder As ShellFolder) As String
            Select Case folder
                Case ShellFolder.UserHome
                    Dim h = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
                    If h = "" Then h = Environment.GetEnvironmentVariable("HOME")
                    Return NormalizePath(If(h, ""))
                Case ShellFolder.Personal
                    Dim d = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                    If d = "" OrElse Not Directory.Exists(d) Then Return FolderPath(ShellFolder.UserHome)
                    Return NormalizePath(d)
                Case ShellFolder.Desktop, ShellFolder.Drives
                    If Path.DirectorySeparatorChar = "/"c Then Return "/"
                    Return NormalizePath(Path.GetPathRoot(Environment.SystemDirectory))
                Case Else
                    Return ""
            End Select
        End Function

        ''' <summary>Removes every root and node.</summary>
        Public Sub ClearRoots()
            _roots.Clear()
            Nodes.Clear()
        End Sub

        ''' <summary>Adds a top-level node for a well-known folder.</summary>
        Public Sub AddRoot(folder As ShellFolder)
            Dim p = FolderPath(folder)
            If p = "" Then Return
            Dim caption As String
            Select Case folder
                Case ShellFolder.UserHome
                    caption = "Home (" & p & ")"
                Case ShellFolder.Personal
                    caption = "Documents"
                Case Else
                    caption = If(Path.DirectorySeparatorChar = "/"c, "File System (/)", p)
            End Select
            AddRootNode(p, caption)
            If ShowRecycleBin AndAlso (folder = ShellFolder.UserHome OrElse folder = ShellFolder.Desktop) Then
                Dim trash = Path.Combine(FolderPath(ShellFolder.UserHome), ".local/share/Trash/files")
                If Directory.Exists(trash) AndAlso Not _roots.Any(Function(r) PathEquals(r, trash)) Then
                    AddRootNode(NormalizePath(trash), "Trash")
                End If
            End If
        End Sub

        ''' <summary>Adds a top-level node for a folder given by path.</summary>
        Public Sub AddRoot(folderPath As String)
            If String.IsNullOrEmpty(folderPath) Then Return
            Dim p = NormalizePath(folderPath)
            AddRootNode(p, p)
        End Sub

        Private Sub AddRootNode(p As String, caption As String)
            _roots.Add(p)
            Dim n = MakeNode(p, caption)
            Nodes.Add(n)
        End Sub

        ' ---- selection ------------------------------------------------------------------------

        ''' <summary>The selected folder's full path ("" when nothing is selected). Setting it
        ''' expands the tree down to that folder and selects it, raising AfterSelect; a path that
        ''' does not exist, or lies under no root, leaves the selection as it is.</summary>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property SelectedPath As String
            Get
                Dim n = SelectedNode
                If n Is Nothing Then Return ""
                Return If(TryCast(n.Tag, String), "")
            End Get
            Set(value As String)
                If String.IsNullOrEmpty(value) Then Return
                If _initializing Then
                    _pendingSelectedPath = value
                    Return
                End If
                Dim n = FindOrLoadNode(value)
                If n IsNot Nothing Then
                    SelectedNode = n
                    n.EnsureVisible()
                End If
            End Set
        End Property

        ''' <summary>Finds the node of a folder, expanding the nodes above it and adding it (or
        ''' any folder above it) when it is not listed, e.g. because it is hidden.</summary>
        Private Function FindOrLoadNode(target As String) As TreeNode
            Dim full As String
            Try
                full = NormalizePath(target)
            Catch ex As Exception
                Return Nothing
            End Try
            If Not Directory.Exists(full) Then Return Nothing

            ' The most specific root above the target.
            Dim best As TreeNode = Nothing
            Dim bestLen = -1
            For Each r As TreeNode In Nodes
                Dim rp = TryCast(r.Tag, String)
                If rp IsNot Nothing AndAlso IsSameOrUnder(full, rp) AndAlso rp.Length > bestLen Then
                    best = r
                    bestLen = rp.Length
                End If
            Next
            If best Is Nothing Then Return Nothing

            Dim node = best
            Dim rest = full.Substring(CStr(best.Tag).Length).Trim(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
            If rest = "" Then Return node
            For Each part In rest.Split(New Char() {Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar}, StringSplitOptions.RemoveEmptyEntries)
                LoadChildren(node)
                If Not node.IsExpanded Then node.Expand()
                Dim childPath = Path.Combine(CStr(node.Tag), part)
                Dim child As TreeNode = Nothing
                For Each c As TreeNode In node.Nodes
                    If PathEquals(TryCast(c.Tag, String), childPath) Then child = c : Exit For
                Next
                If child Is Nothing Then
                    ' Not listed (hidden, or created since the node was read): add it in order.
                    child = MakeNode(childPath, part)
                    Dim idx = 0
                    While idx < node.Nodes.Count AndAlso String.Compare(node.Nodes(idx).Text, part, StringComparison.CurrentCultureIgnoreCase) < 0
                        idx += 1
                    End While
                    node.Nodes.Insert(idx, child)
                End If
                node = child
            Next
            Return node
        End Function

        ' ---- lazy loading -----------------------------------------------------------------------

        Private Function MakeNode(folder As String, caption As String) As TreeNode
            Dim n As New TreeNode(caption)
            n.Name = folder
            n.Tag = folder
            n.ToolTipText = folder
            Try
                Dim attrs = File.GetAttributes(folder)
                If (attrs And FileAttributes.Encrypted) <> 0 AndAlso Not ShowColorEncrypted.IsEmpty Then
                    n.ForeColor = ShowColorEncrypted
                ElseIf (attrs And FileAttributes.Compressed) <> 0 AndAlso Not ShowColorCompressed.IsEmpty Then
                    n.ForeColor = ShowColorCompressed
                End If
            Catch ex As Exception
            End Try
            If HasSubfolders(folder) Then n.Nodes.Add(PlaceholderKey, "")
            Return n
        End Function

        Private Shared Function IsListed(d As DirectoryInfo) As Boolean
            If d.Name.StartsWith(".", StringComparison.Ordinal) AndAlso Path.DirectorySeparatorChar = "/"c Then Return False
            Try
                If (d.Attributes And FileAttributes.Hidden) <> 0 Then Return False
            Catch ex As Exception
                Return False
            End Try
            Return True
        End Function

        Private Shared Function HasSubfolders(folder As String) As Boolean
            Try
                Return New DirectoryInfo(folder).EnumerateDirectories().Any(AddressOf IsListed)
            Catch ex As Exception
                Return False
            End Try
        End Function

        Private Shared Function IsPlaceholder(n As TreeNode) As Boolean
            Return n.Name = PlaceholderKey AndAlso n.Tag Is Nothing
        End Function

        ''' <summary>Reads a node's sub-folders if it still holds the placeholder.</summary>
        Private Sub LoadChildren(node As TreeNode)
            If node.Nodes.Count <> 1 OrElse Not IsPlaceholder(node.Nodes(0)) Then Return
            Dim folder = CStr(node.Tag)
            Dim subs As New List(Of DirectoryInfo)
            Try
                subs.AddRange(New DirectoryInfo(folder).EnumerateDirectories().Where(AddressOf IsListed))
            Catch ex As Exception
                ' Unreadable folder: it simply shows no children.
            End Try
            subs.Sort(Function(a, b) String.Compare(a.Name, b.Name, StringComparison.CurrentCultureIgnoreCase))
            BeginUpdate()
            Try
                node.Nodes.Clear()
                For Each d In subs
                    node.Nodes.Add(MakeNode(d.FullName, d.Name))
                Next
            Finally
                EndUpdate()
            End Try
        End Sub

        ''' <summary>Re-reads a node's sub-folders (collapsing it).</summary>
        Public Sub RefreshNode(node As TreeNode)
            If node Is Nothing OrElse node.Tag Is Nothing Then Return
            node.Collapse()
            node.Nodes.Clear()
            If HasSubfolders(CStr(node.Tag)) Then node.Nodes.Add(PlaceholderKey, "")
        End Sub

        Protected Overrides Sub OnBeforeExpand(e As TreeViewCancelEventArgs)
            If e.Node IsNot Nothing AndAlso e.Node.Tag IsNot Nothing Then LoadChildren(e.Node)
            MyBase.OnBeforeExpand(e)
        End Sub

        ' ---- context menu, drag and drop --------------------------------------------------------

        Protected Overrides Sub OnNodeMouseClick(e As TreeNodeMouseClickEventArgs)
            MyBase.OnNodeMouseClick(e)
            If e.Button <> MouseButtons.Right OrElse Not (ShowContextMenu OrElse ShellContextMenu) Then Return
            If e.Node Is Nothing OrElse e.Node.Tag Is Nothing Then Return
            SelectedNode = e.Node
            If _treeMenu IsNot Nothing Then _treeMenu.Dispose()
            _treeMenu = New ContextMenuStrip()
            Dim node = e.Node
            _treeMenu.Items.Add("Refresh", Nothing, Sub(s, a) RefreshNode(node))
            _treeMenu.Items.Add("Copy Path", Nothing, Sub(s, a) Clipboard.SetText(CStr(node.Tag)))
            _treeMenu.Show(Me, e.Location)
        End Sub

        Protected Overrides Sub OnItemDrag(e As ItemDragEventArgs)
            MyBase.OnItemDrag(e)
            Dim n = TryCast(e.Item, TreeNode)
            If AllowDrag AndAlso n IsNot Nothing AndAlso n.Tag IsNot Nothing Then
                Dim data As New DataObject(DataFormats.FileDrop, New String() {CStr(n.Tag)})
                DoDragDrop(data, DragDropEffects.Copy Or DragDropEffects.Link)
            End If
        End Sub

        Protected Overrides Sub OnDragOver(drgevent As DragEventArgs)
            MyBase.OnDragOver(drgevent)
            If ShellDragDrop AndAlso drgevent.Data IsNot Nothing AndAlso drgevent.Data.GetDataPresent(DataFormats.FileDrop) Then
                Dim n = GetNodeAt(PointToClient(New Point(drgevent.X, drgevent.Y)))
                drgevent.Effect = If(n IsNot Nothing AndAlso n.Tag IsNot Nothing, DragDropEffects.Copy, DragDropEffects.None)
            End If
        End Sub

        Protected Overrides Sub OnDragDrop(drgevent As DragEventArgs)
            MyBase.OnDragDrop(drgevent)
            If Not ShellDragDrop OrElse drgevent.Data Is Nothing Then Return
            Dim files = TryCast(drgevent.Data.GetData(DataFormats.FileDrop), String())
            Dim n = GetNodeAt(PointToClient(New Point(drgevent.X, drgevent.Y)))
            If files Is Nothing OrElse n Is Nothing OrElse n.Tag Is Nothing Then Return
            For Each f In files
                If File.Exists(f) Then
                    Dim dest = Path.Combine(CStr(n.Tag), Path.GetFileName(f))
                    If Not File.Exists(dest) Then File.Copy(f, dest)
                End If
            Next
            RefreshNode(n)
        End Sub

        ''' <summary>Set when a node was selected before the tree was on screen: scrolling it into
        ''' view then has no effect, so it is done again once the tree is painted.</summary>
        Private _scrollPending As Boolean

        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            If Not IsHandleCreated OrElse Not Visible OrElse FindForm() Is Nothing OrElse Not FindForm().Visible Then _scrollPending = True
            MyBase.OnAfterSelect(e)
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            MyBase.WndProc(m)
            Const WM_PAINT As Integer = &HF
            If m.Msg = WM_PAINT AndAlso _scrollPending Then
                _scrollPending = False
                BeginInvoke(New MethodInvoker(Sub()
                                                  If SelectedNode IsNot Nothing Then SelectedNode.EnsureVisible()
                                              End Sub))
            End If
        End Sub

        ' ---- ISupportInitialize ----------------------------------------------------------------

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            If Not NoFillOnStartup AndAlso Nodes.Count = 0 Then
                If _rootedAtFolder <> "" Then
                    AddRoot(_rootedAtFolder)
                ElseIf _rootedAt <> ShellFolder.None Then
                    AddRoot(_rootedAt)
                Else
                    AddRoot(ShellFolder.UserHome)
                    AddRoot(ShellFolder.Desktop)
                End If
            End If
            If Not String.IsNullOrEmpty(_pendingSelectedPath) Then
                Dim p = _pendingSelectedPath
                _pendingSelectedPath = Nothing
                SelectedPath = p
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _treeMenu IsNot Nothing Then _treeMenu.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        ' ---- path helpers -------------------------------------------------------------------------

        Private Shared ReadOnly CaseInsensitivePaths As Boolean = Path.DirectorySeparatorChar = "\"c

        Private Shared Function NormalizePath(p As String) As String
            If p = "" Then Return ""
            Dim full = Path.GetFullPath(p)
            Dim root = Path.GetPathRoot(full)
            If full.Length > root.Length Then full = full.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
            Return full
        End Function

        Private Shared Function PathEquals(a As String, b As String) As Boolean
            If a Is Nothing OrElse b Is Nothing Then Return False
            Return String.Equals(NormalizePath(a), NormalizePath(b), If(CaseInsensitivePaths, StringComparison.OrdinalIgnoreCase, StringComparison.Ordinal))
        End Function

        Private Shared Function IsSameOrUnder(full As String, root As String) As Boolean
            Dim cmp = If(CaseInsensitivePaths, StringComparison.OrdinalIgnoreCase, StringComparison.Ordinal)
            If String.Equals(full, root, cmp) Then Return True
            Dim prefix = If(root.EndsWith(Path.DirectorySeparatorChar.ToString(), StringComparison.Ordinal), root, root & Path.DirectorySeparatorChar)
            Return full.StartsWith(prefix, cmp)
        End Function
    End Class

End Namespace
