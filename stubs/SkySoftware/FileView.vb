' Stands in for SkySoftware's shell FileView control (SkySoftware.FileViewControl), used by
' BackgroundChooserDialog: a plain ListView showing the files of one folder (set by the linked
' FolderView) that match FilePattern, as thumbnails.
Option Compare Text
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms

Namespace SkySoftware.FileViewControl

    Public Enum BorderStyles
        FixedSingle = System.Windows.Forms.BorderStyle.FixedSingle
    End Enum

    Public Enum ViewStyles
        Thumbnails
    End Enum

    Public Class FileViewItem
        Private ReadOnly _path As String
        Friend Sub New(ByVal path As String)
            _path = path
        End Sub
        ''' <summary>Full path of the file.</summary>
        Public ReadOnly Property Path() As String
            Get
                Return _path
            End Get
        End Property
    End Class

    Public Class FileViewEventArgs
        Inherits EventArgs
        Private ReadOnly _item As FileViewItem
        Friend Sub New(ByVal item As FileViewItem)
            _item = item
        End Sub
        Public ReadOnly Property Item() As FileViewItem
            Get
                Return _item
            End Get
        End Property
    End Class

    Public Delegate Sub FileViewEventHandler(ByVal sender As Object, ByVal e As FileViewEventArgs)

    Public Class FileView
        Inherits ListView

        Private Const ThumbnailSize As Integer = 96
        Private ReadOnly _thumbnails As New ImageList()
        Private _folder As String
        Private _filePattern As String = "*"

        ''' <summary>Raised when a file is selected.</summary>
        Public Event AfterSelectionChange As FileViewEventHandler

        Public Sub New()
            _thumbnails.ImageSize = New Size(ThumbnailSize, ThumbnailSize)
            _thumbnails.ColorDepth = ColorDepth.Depth32Bit
            LargeImageList = _thumbnails
            View = View.LargeIcon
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

        Public Property ViewStyle() As ViewStyles = ViewStyles.Thumbnails

        ''' <summary>File name patterns separated by ";", matched without regard to case.</summary>
        Public Property FilePattern() As String
            Get
                Return _filePattern
            End Get
            Set(ByVal value As String)
                _filePattern = value
                FillItems()
            End Set
        End Property

        Public Property AllowMultipleSelection() As Boolean
            Get
                Return MultiSelect
            End Get
            Set(ByVal value As Boolean)
                MultiSelect = value
            End Set
        End Property

        Public Property AllowItemRenaming() As Boolean
            Get
                Return LabelEdit
            End Get
            Set(ByVal value As Boolean)
                LabelEdit = value
            End Set
        End Property

        Public Property AllowColumnHeaderDragdrop() As Boolean
            Get
                Return AllowColumnReorder
            End Get
            Set(ByVal value As Boolean)
                AllowColumnReorder = value
            End Set
        End Property

        ''' <summary>Hidden files are left out unless this is set.</summary>
        Public Property ShowHiddenItems() As Boolean

        ' Shell features this stand-in does not have (it never lists folders, runs files, opens zip
        ' files, shows menus or dialogs), so these are only kept.
        Public Property ShowFolders() As Boolean
        Public Property AllowFileExecution() As Boolean
        Public Property AllowZipFolders() As Boolean
        Public Property ShowBackgroundMenu() As Boolean
        Public Property ShowContextMenus() As Boolean
        Public Property ShowSpecialFolders() As Boolean
        Public Property ShowUIDialogs() As Boolean

        ''' <summary>The first selected file, or Nothing.</summary>
        Public ReadOnly Property FirstSelectedItem() As FileViewItem
            Get
                If SelectedItems.Count = 0 Then Return Nothing
                Return New FileViewItem(CStr(SelectedItems(0).Tag))
            End Get
        End Property

        ''' <summary>The folder shown; set by the linked FolderView.</summary>
        Friend Property Folder() As String
            Get
                Return _folder
            End Get
            Set(ByVal value As String)
                If value = _folder Then Return
                _folder = value
                FillItems()
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If SelectedItems.Count > 0 Then
                RaiseEvent AfterSelectionChange(Me, New FileViewEventArgs(FirstSelectedItem))
            End If
        End Sub

        Private Function Matches(ByVal fileName As String) As Boolean
            For Each pattern As String In _filePattern.Split(";"c)
                If pattern.Trim() <> "" AndAlso fileName Like pattern.Trim() Then Return True
            Next
            Return False
        End Function

        Private Sub FillItems()
            BeginUpdate()
            Items.Clear()
            _thumbnails.Images.Clear()
            If _folder IsNot Nothing AndAlso Directory.Exists(_folder) Then
                Dim files As String() = Directory.GetFiles(_folder)
                Array.Sort(files, StringComparer.OrdinalIgnoreCase)
                For Each file As String In files
                    If Matches(Path.GetFileName(file)) AndAlso _
                       (ShowHiddenItems OrElse (IO.File.GetAttributes(file) And FileAttributes.Hidden) = 0) Then
                        _thumbnails.Images.Add(MakeThumbnail(file))
                        Dim item As ListViewItem = Items.Add(Path.GetFileName(file), _thumbnails.Images.Count - 1)
                        item.Tag = file
                    End If
                Next
            End If
            EndUpdate()
        End Sub

        ''' <summary>The picture scaled into the thumbnail square; blank if it can't be read.</summary>
        Private Shared Function MakeThumbnail(ByVal file As String) As Image
            Dim thumbnail As New Bitmap(ThumbnailSize, ThumbnailSize)
            Try
                Using picture As Image = Image.FromFile(file), g As Graphics = Graphics.FromImage(thumbnail)
                    Dim scale As Double = Math.Min(ThumbnailSize / picture.Width, ThumbnailSize / picture.Height)
                    Dim w As Integer = Math.Max(1, CInt(picture.Width * scale))
                    Dim h As Integer = Math.Max(1, CInt(picture.Height * scale))
                    g.DrawImage(picture, (ThumbnailSize - w) \ 2, (ThumbnailSize - h) \ 2, w, h)
                End Using
            Catch ex As Exception
                ' Not a readable picture: the blank thumbnail stands.
            End Try
            Return thumbnail
        End Function

    End Class

End Namespace
