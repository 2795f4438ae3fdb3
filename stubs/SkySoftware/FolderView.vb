' Stands in for SkySoftware's shell FolderView control (SkySoftware.FolderViewControl), used by
' BackgroundChooserDialog: a plain TreeView of the folder tree under the path it is given; the
' selected folder's files are shown in the FileView linked to it.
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
        ''' Selects the folder at path (a Windows-style path is accepted). A folder outside the tree
        ''' shown becomes the root of a new tree of the folders under it.
        ''' </summary>
        Public Sub SelectNode(ByVal path As String, ByVal parent As Object, ByVal expand As Boolean)
            Dim folder As String = NormalPath(path)
            Dim node As TreeNode = FindNode(Nodes, folder)
            If node Is Nothing Then
                Nodes.Clear()
                node = AddFolder(Nodes, folder)
            End If
            If expand Then node.Expand()
            SelectedNode = node
            ShowFolder(node)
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

        Private Function AddFolder(ByVal into As TreeNodeCollection, ByVal folder As String) As TreeNode
            Dim name As String = System.IO.Path.GetFileName(folder)
            Dim node As TreeNode = into.Add(If(name = "", folder, name))
            node.Tag = folder
            Dim subFolders As String() = Directory.GetDirectories(folder)
            Array.Sort(subFolders, StringComparer.OrdinalIgnoreCase)
            For Each subFolder As String In subFolders
                If ShowHiddenObjects OrElse (File.GetAttributes(subFolder) And FileAttributes.Hidden) = 0 Then
                    AddFolder(node.Nodes, subFolder)
                End If
            Next
            Return node
        End Function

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
