' Stand-in for Infragistics.Win.UltraWinExplorerBar: groups of items with large images, shown in a
' plain ListView (one ListView group for each group, large icons).
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinExplorerBar

    Public Enum GroupStyle
        [Default]
        WindowsXP
        ControlContainerShadow
    End Enum

    Public Class AppearancesLarge
        Private _appearance As Appearance
        Friend Event Changed As EventHandler

        Public Property Appearance As Appearance
            Get
                If _appearance Is Nothing Then Me.Appearance = New Appearance
                Return _appearance
            End Get
            Set(ByVal value As Appearance)
                If _appearance IsNot Nothing Then RemoveHandler _appearance.ImageChanged, AddressOf OnImageChanged
                _appearance = value
                If value IsNot Nothing Then AddHandler value.ImageChanged, AddressOf OnImageChanged
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>
        ''' ActiveAppearance is only stored here, because ShowImage reads Appearance alone. The real
        ''' control uses the active appearance for the active item.
        ''' </summary>
        Public Property ActiveAppearance As Appearance

        Private Sub OnImageChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ItemSettings
        Public ReadOnly Property AppearancesLarge As New AppearancesLarge
    End Class

    Public Class GroupSettings
        ''' <summary>
        ''' These group settings are only stored, and nothing in this stub reads them. The real
        ''' explorer bar applies them to how its groups behave and look.
        ''' </summary>
        Public Property AllowDrag As DefaultableBoolean
        Public Property AllowEdit As DefaultableBoolean
        Public Property AllowItemDrop As DefaultableBoolean
        Public Property AllowItemUncheck As DefaultableBoolean
        Public Property Style As GroupStyle
    End Class

    Public Class Margins
        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Top As Integer
        Public Property Bottom As Integer
    End Class

    Public Class UltraExplorerBarItem
        Public ReadOnly Property Key As String
        Public ReadOnly Property Text As String
        Public ReadOnly Property Group As UltraExplorerBarGroup
        Public ReadOnly Property Settings As New ItemSettings
        Friend ReadOnly ListItem As ListViewItem

        Friend Sub New(ByVal group As UltraExplorerBarGroup, ByVal key As String, ByVal text As String)
            Me.Group = group
            Me.Key = key
            Me.Text = text
            ListItem = New ListViewItem(text) With {.Name = key, .Tag = Me}
            AddHandler Settings.AppearancesLarge.Changed, Sub() group.Bar.ShowImage(Me)
        End Sub
    End Class

    Public Class UltraExplorerBarItemsCollection
        Implements IEnumerable

        Private ReadOnly _list As New List(Of UltraExplorerBarItem)
        Private ReadOnly _group As UltraExplorerBarGroup

        Friend Sub New(ByVal group As UltraExplorerBarGroup)
            _group = group
        End Sub

        Public Function Add(ByVal key As String, ByVal text As String) As UltraExplorerBarItem
            Dim item As New UltraExplorerBarItem(_group, key, text)
            _list.Add(item)
            item.ListItem.Group = _group.ListGroup
            _group.Bar.ShowImage(item)
            _group.Bar.Items.Add(item.ListItem)
            Return item
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraExplorerBarItem
            Get
                Return _list(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal key As String) As UltraExplorerBarItem
            Get
                For Each i As UltraExplorerBarItem In _list
                    If i.Key = key Then Return i
                Next
                Throw New KeyNotFoundException("No item with key '" & key & "'.")
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    Public Class UltraExplorerBarGroup
        Public ReadOnly Property Key As String
        Public ReadOnly Property Text As String
        Public ReadOnly Property Items As UltraExplorerBarItemsCollection
        Friend ReadOnly Bar As UltraExplorerBar
        Friend ReadOnly ListGroup As ListViewGroup

        Friend Sub New(ByVal bar As UltraExplorerBar, ByVal key As String, ByVal text As String)
            Me.Bar = bar
            Me.Key = key
            Me.Text = text
            ListGroup = New ListViewGroup(key, text)
            Items = New UltraExplorerBarItemsCollection(Me)
        End Sub
    End Class

    Public Class UltraExplorerBarGroupsCollection
        Implements IEnumerable

        Private ReadOnly _list As New List(Of UltraExplorerBarGroup)
        Private ReadOnly _bar As UltraExplorerBar

        Friend Sub New(ByVal bar As UltraExplorerBar)
            _bar = bar
        End Sub

        Public Function Add(ByVal key As String, ByVal text As String) As UltraExplorerBarGroup
            Dim g As New UltraExplorerBarGroup(_bar, key, text)
            _list.Add(g)
            _bar.Groups_Added(g)
            Return g
        End Function

        Public Sub Clear()
            _list.Clear()
            _bar.Groups_Cleared()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraExplorerBarGroup
            Get
                Return _list(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal key As String) As UltraExplorerBarGroup
            Get
                For Each g As UltraExplorerBarGroup In _list
                    If g.Key = key Then Return g
                Next
                Throw New KeyNotFoundException("No group with key '" & key & "'.")
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    Public Class ItemEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As UltraExplorerBarItem
        Public Sub New(ByVal item As UltraExplorerBarItem)
            Me.Item = item
        End Sub
    End Class

    Public Delegate Sub ItemClickEventHandler(ByVal sender As Object, ByVal e As ItemEventArgs)

    Public Class UltraExplorerBar
        Inherits ListView
        Implements ISupportInitialize

        Public Shadows ReadOnly Property Groups As UltraExplorerBarGroupsCollection
        Public ReadOnly Property GroupSettings As New GroupSettings
        Public ReadOnly Property ItemSettings As New ItemSettings
        Public ReadOnly Property Margins As New Margins
        ''' <summary>
        ''' ColumnCount, ColumnSpacing and GroupSpacing, like Margins, are only stored. The plain
        ''' ListView lays out its large icons by itself, so these values change nothing here.
        ''' </summary>
        Public Property ColumnCount As Integer
        Public Property ColumnSpacing As Integer
        Public Property GroupSpacing As Integer
        Public Property ActiveGroup As UltraExplorerBarGroup
        Public Property ImageListLarge As ImageList
        Public Event ItemClick As ItemClickEventHandler
        Public Event ItemDoubleClick As ItemClickEventHandler

        ' The images shown: copies of image-list entries and images set on items.
        Private ReadOnly _shown As New ImageList With {.ColorDepth = ColorDepth.Depth32Bit}

        Public Sub New()
            Groups = New UltraExplorerBarGroupsCollection(Me)
            View = System.Windows.Forms.View.LargeIcon
            MultiSelect = False
            HideSelection = False
            ShowGroups = True
            LargeImageList = _shown
            _shown.ImageSize = New Size(32, 32)
        End Sub

        Public Property ImageSizeLarge As Size
            Get
                Return _shown.ImageSize
            End Get
            Set(ByVal value As Size)
                _shown.ImageSize = value
            End Set
        End Property

        Private _appearance As Appearance
        Public Property Appearance As Appearance
            Get
                If _appearance Is Nothing Then _appearance = New Appearance
                Return _appearance
            End Get
            Set(ByVal value As Appearance)
                _appearance = value
                If value IsNot Nothing Then value.ApplyTo(Me, Nothing)
            End Set
        End Property

        Friend Sub Groups_Added(ByVal g As UltraExplorerBarGroup)
            MyBase.Groups.Add(g.ListGroup)
        End Sub

        Friend Sub Groups_Cleared()
            Items.Clear()
            MyBase.Groups.Clear()
        End Sub

        ''' <summary>Shows the item's image: an Image, or an index into ImageListLarge.</summary>
        Friend Sub ShowImage(ByVal item As UltraExplorerBarItem)
            Dim img As Image = item.Settings.AppearancesLarge.Appearance.ResolveImage(ImageListLarge)
            If img Is Nothing Then Return
            _shown.Images.Add(img)
            item.ListItem.ImageIndex = _shown.Images.Count - 1
        End Sub

        ''' <summary>The item at a point in client coordinates, or Nothing.</summary>
        Public Function ItemFromPoint(ByVal p As Point) As UltraExplorerBarItem
            Dim li As ListViewItem = GetItemAt(p.X, p.Y)
            If li Is Nothing Then Return Nothing
            Return TryCast(li.Tag, UltraExplorerBarItem)
        End Function

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim item As UltraExplorerBarItem = ItemFromPoint(e.Location)
            If item IsNot Nothing Then RaiseEvent ItemClick(Me, New ItemEventArgs(item))
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim item As UltraExplorerBarItem = ItemFromPoint(e.Location)
            If item IsNot Nothing Then RaiseEvent ItemDoubleClick(Me, New ItemEventArgs(item))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
