' Stands in for SkySoftware's shell ShComboBox control (SkySoftware.ShComboBoxControl), used by
' BackgroundChooserDialog: a plain drop-down list of the folder selected in the linked FolderView
' and the folders above it. It shows the folder selected there, and choosing a folder in it selects
' it there (or, with no folder view, shows it in the linked FileView).
Imports System.Windows.Forms

Namespace SkySoftware.ShComboBoxControl

    Public Class ShComboBox
        Inherits ComboBox

        Private _folderView As SkySoftware.FolderViewControl.FolderView
        Private _updating As Boolean

        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
        End Sub

        Public Property FileView() As SkySoftware.FileViewControl.FileView

        Public Property FolderView() As SkySoftware.FolderViewControl.FolderView
            Get
                Return _folderView
            End Get
            Set(ByVal value As SkySoftware.FolderViewControl.FolderView)
                If _folderView IsNot Nothing Then RemoveHandler _folderView.AfterSelect, AddressOf FolderView_AfterSelect
                _folderView = value
                If _folderView IsNot Nothing Then AddHandler _folderView.AfterSelect, AddressOf FolderView_AfterSelect
            End Set
        End Property

        Private Sub FolderView_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs)
            _updating = True
            Items.Clear()
            Dim node As TreeNode = e.Node
            Do While node IsNot Nothing
                Items.Insert(0, CStr(node.Tag))
                node = node.Parent
            Loop
            SelectedItem = CStr(e.Node.Tag)
            _updating = False
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If _updating OrElse SelectedItem Is Nothing Then Return
            If _folderView IsNot Nothing Then
                _folderView.SelectNode(CStr(SelectedItem), Nothing, False)
            ElseIf FileView IsNot Nothing Then
                FileView.Folder = CStr(SelectedItem)
            End If
        End Sub

    End Class

End Namespace
