' Stand-in for Jam Software's ShellBrowser ShellTreeView and its ShellFolder enum (namespace Jam.Shell),
' written from what RACPro's frmOpen calls: a TreeView of folders whose nodes carry their full path in
' Tag and read their sub-folders when first expanded. ShellFolder -1 is the home folder, 0 the
' file-system root "/". The other designer properties are kept only so frmOpen.Designer.vb can set them.
Option Strict On
Imports System.ComponentModel
Imports System.IO
Imports System.Linq

Namespace Jam.Shell

    Public Enum ShellFolder
        UserHome = -1
        Desktop = 0
    End Enum

    ''' <summary>A TreeView of the file system's folders, loading them lazily.</summary>
    Public Class ShellTreeView
        Inherits TreeView
        Implements ISupportInitialize

        Public Sub New()
            HideSelection = False
        End Sub

        Public Property AllowDrag As Boolean
        Public Property NoFillOnStartup As Boolean
        Public Property RootedAt As ShellFolder
        Public Property RootedAtFileSystemFolder As String
        Public Property ShellContextMenu As Boolean
        Public Property ShellDragDrop As Boolean
        Public Property ShowColorCompressed As Color
        Public Property ShowColorEncrypted As Color
        Public Property ShowContextMenu As Boolean
        Public Property ShowRecycleBin As Boolean
        Public Property SpecialFolder As ShellFolder

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub ClearRoots()
            Nodes.Clear()
        End Sub

        ''' <summary>Adds a top-level node for the home folder (UserHome) or "/" (Desktop).</summary>
        Public Sub AddRoot(folder As ShellFolder)
            Dim p = If(folder = ShellFolder.UserHome, Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "/")
            Nodes.Add(MakeNode(p, p))
        End Sub

        ''' <summary>The selected folder's full path ("" when nothing is selected). Setting it to an
        ''' existing folder expands the tree down to it and selects it (raising AfterSelect); any
        ''' other value changes nothing. Under MONO_IOMAP=all a path may use backslashes.</summary>
        Public Property SelectedPath As String
            Get
                Return If(SelectedNode Is Nothing, "", CStr(SelectedNode.Tag))
            End Get
            Set(value As String)
                If Not Directory.Exists(value) Then Return
                ' GetFullPath turns backslashes into "/" under MONO_IOMAP=all.
                Dim target = WithSlash(Path.GetFullPath(value))
                ' Start from the deepest root above the folder, then go down one folder at a time.
                Dim node = Nodes.Cast(Of TreeNode).Where(Function(r) target.StartsWith(WithSlash(CStr(r.Tag)), StringComparison.Ordinal)).
                    OrderByDescending(Function(r) CStr(r.Tag).Length).FirstOrDefault()
                While node IsNot Nothing AndAlso WithSlash(CStr(node.Tag)) <> target
                    LoadChildren(node)
                    node.Expand()
                    node = node.Nodes.Cast(Of TreeNode).FirstOrDefault(Function(c) target.StartsWith(WithSlash(CStr(c.Tag)), StringComparison.Ordinal))
                End While
                If node Is Nothing Then Return
                SelectedNode = node
                node.EnsureVisible()
            End Set
        End Property

        Private Shared Function WithSlash(folder As String) As String
            Return folder.TrimEnd("/"c) & "/"
        End Function

        ''' <summary>The sub-folders of a folder, sorted by name; none when it cannot be read.</summary>
        Private Shared Function SubFolders(folder As String) As String()
            Try
                Dim dirs = Directory.GetDirectories(folder)
                Array.Sort(dirs, StringComparer.CurrentCultureIgnoreCase)
                Return dirs
            Catch ex As Exception
                Return New String() {}
            End Try
        End Function

        ''' <summary>A node for a folder; one that has sub-folders gets an empty placeholder child, so
        ''' it shows an expand box, until LoadChildren reads them.</summary>
        Private Shared Function MakeNode(folder As String, caption As String) As TreeNode
            Dim n As New TreeNode(caption) With {.Tag = folder}
            If SubFolders(folder).Length > 0 Then n.Nodes.Add(New TreeNode())
            Return n
        End Function

        Private Sub LoadChildren(node As TreeNode)
            If node.Nodes.Count <> 1 OrElse node.Nodes(0).Tag IsNot Nothing Then Return
            node.Nodes.Clear()
            For Each d In SubFolders(CStr(node.Tag))
                node.Nodes.Add(MakeNode(d, Path.GetFileName(d)))
            Next
        End Sub

        Protected Overrides Sub OnBeforeExpand(e As TreeViewCancelEventArgs)
            LoadChildren(e.Node)
            MyBase.OnBeforeExpand(e)
        End Sub
    End Class

End Namespace
