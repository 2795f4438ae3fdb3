' Stands in for SkySoftware's shell FolderView control (SkySoftware.FolderViewControl), used by
' BackgroundChooserDialog: a plain TreeView of the file system's folders (the user's home folder,
' then the root; a folder's subfolders are read when it is expanded); the selected folder's files
' are shown in the FileView linked to it.
Imports System.IO
Imports System.Windows.Forms

Namespace SkySoftware.FolderViewControl

    Public Enum BorderStyles
        FixedSingle = System.Windows.Forms.BorderStyle.FixedSingle
    End Enum

    Public Class FolderView
        Inherits TreeView

        Public Sub New()
            HideSelection = False
        End Sub

        Public Shadows Property BorderStyle() As BorderStyles
            Get
                Return CType(MyBase.BorderStyle, BorderStyles)
            End Get
            Set(ByVal value As BorderStyles)
                MyBase.BorderStyle = CType(value, System.Windows.Forms.BorderStyle)
            End Set
        End Property

        ''' <summary>The file view that lists the files of the selected folder.</summary>
        Public Property FileView() As SkySoftware.FileViewControl.FileView

        ''' <summary>Hidden folders are left out unless this is set.</summary>
        Public Property ShowHiddenObjects() As Boolean

        ' Shell menus, dialogs and special folders: this stand-in has none, so these are only kept.
        Public Property ShowContextMenus() As Boolean
        Public Property ShowSpecialFolders() As Boolean
        Public Property ShowUIDialogs() As Boolean

        ''' <summary>
        ''' Selects the folder at path (a Windows-style path is accepted) in the tree, opening the
        ''' folders above it.
        ''' </summary>
        Public Sub SelectNode(ByVal path As String, ByVal parent As Object, ByVal expand As Boolean)
            If Nodes.Count = 0 Then
                AddFolder(Nodes, Environment.GetFolderPath(Environment.SpecialFolder.UserProfile))
                AddFolder(Nodes, NormalPath("/"))
            End If
            ' The folders from the root down to the one asked for.
            Dim chain As New List(Of String)
            Dim folder As String = NormalPath(path)
            Do While folder IsNot Nothing
                chain.Insert(0, folder)
                folder = System.IO.Path.GetDirectoryName(folder)
            Loop
            Dim node As TreeNode = FindNode(Nodes, chain(0))
            For i As Integer = 1 To chain.Count - 1
                LoadFolders(node)
                node = FindNode(node.Nodes, chain(i))
            Next
            If expand Then node.Expand()
            SelectedNode = node
            ShowFolder(node)
        End Sub

        Protected Overrides Sub OnBeforeExpand(ByVal e As TreeViewCancelEventArgs)
            LoadFolders(e.Node)
            MyBase.OnBeforeExpand(e)
        End Sub

        Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
            ShowFolder(e.Node)
            MyBase.OnAfterSelect(e)
        End Sub

        Private Sub ShowFolder(ByVal node As TreeNode)
            If FileView IsNot Nothing AndAlso node IsNot Nothing Then FileView.Folder = CStr(node.Tag)
        End Sub

        Friend Shared Function NormalPath(ByVal path As String) As String
            path = System.IO.Path.GetFullPath(path.Replace("\"c, System.IO.Path.DirectorySeparatorChar))
            If path.Length > 1 Then path = path.TrimEnd(System.IO.Path.DirectorySeparatorChar)
            Return path
        End Function

        ''' <summary>A folder's node, holding a blank child in place of its subfolders until it is expanded.</summary>
        Private Function AddFolder(ByVal into As TreeNodeCollection, ByVal folder As String) As TreeNode
            Dim name As String = System.IO.Path.GetFileName(folder)
            Dim node As TreeNode = into.Add(If(name = "", folder, name))
            node.Tag = folder
            node.Nodes.Add("")
            Return node
        End Function

        Private Sub LoadFolders(ByVal node As TreeNode)
            If node.Nodes.Count <> 1 OrElse node.Nodes(0).Tag IsNot Nothing Then Return
            node.Nodes.Clear()
            Dim subFolders As String() = Directory.GetDirectories(CStr(node.Tag))
            Array.Sort(subFolders, StringComparer.OrdinalIgnoreCase)
            For Each subFolder As String In subFolders
                If ShowHiddenObjects OrElse (File.GetAttributes(subFolder) And FileAttributes.Hidden) = 0 Then
                    AddFolder(node.Nodes, subFolder)
                End If
            Next
        End Sub

        Friend Function FindNode(ByVal within As TreeNodeCollection, ByVal folder As String) As TreeNode
            For Each node As TreeNode In within
                If CStr(node.Tag) = folder Then Return node
                Dim found As TreeNode = FindNode(node.Nodes, folder)
                If found IsNot Nothing Then Return found
            Next
            Return Nothing
        End Function

    End Class

End Namespace
