' Stand-in for Infragistics.Win.UltraWinTree: the tree control on the plain TreeView. Bound to a
' DataSet it shows one root node for each table and one child for each row; a row node shows its
' last column (Value), and an edit of that text is written back to the row.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinTree

    Public Enum SelectType
        [Default]
        None
        [Single]
        Extended
    End Enum

    Public Enum ScrollBounds
        ScrollToFill
        ScrollToLastItem
    End Enum

    Public Enum AllowCellEdit
        [Default]
        Disabled
        [ReadOnly]
        Full
    End Enum

    Public Enum CellClickAction
        [Default]
        ActivateCell
        EditCell
    End Enum

    Public Enum ShowExpansionIndicator
        [Default]
        Always
        Never
        CheckOnExpand
    End Enum

    Public Enum TabNavigation
        NextNode
        NextCell
    End Enum

    Public Enum ColumnAutoSizeMode
        [Default]
        None
        VisibleNodes
        AllNodes
        AllNodesWithDescendants
    End Enum

    Public Enum AutoFitColumns
        None
        ResizeAllColumns
    End Enum

    Public Class Override
        Public Property SelectionType As SelectType
        ''' <summary>
        ''' CellClickAction and ShowExpansionIndicator are never read in this stub: editing starts
        ''' the plain TreeView way, and expansion signs follow the child nodes. The real tree acts
        ''' on both settings.
        ''' </summary>
        Public Property CellClickAction As CellClickAction
        Public Property ShowExpansionIndicator As ShowExpansionIndicator
    End Class

    Public Class UltraTreeNodeLayoutInfo
        Public Property MinimumCellSize As Size
    End Class

    Public Class UltraTreeNodeColumn
        Public ReadOnly Property Key As String
        Public Property AllowCellEdit As AllowCellEdit
        Public ReadOnly Property CellAppearance As New Appearance
        Public ReadOnly Property LayoutInfo As New UltraTreeNodeLayoutInfo

        Public Sub New(ByVal key As String)
            Me.Key = key
        End Sub

        ''' <summary>
        ''' Does nothing in this stub, whereas the real column resizes itself to fit its cells.
        ''' </summary>
        Public Sub PerformAutoResize()
        End Sub
    End Class

    Public Class UltraTreeNodeColumnsCollection
        Inherits System.Collections.ObjectModel.Collection(Of UltraTreeNodeColumn)

        Default Public Overloads ReadOnly Property Item(ByVal key As String) As UltraTreeNodeColumn
            Get
                For Each c As UltraTreeNodeColumn In Me
                    If String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                Throw New KeyNotFoundException("No column with key '" & key & "'.")
            End Get
        End Property
    End Class

    Public Class UltraTreeColumnSet
        Public Property Key As String
        Public Property ColumnAutoSizeMode As ColumnAutoSizeMode
        Public ReadOnly Property Columns As New UltraTreeNodeColumnsCollection
    End Class

    Public Class ColumnSetsCollection
        Inherits System.Collections.ObjectModel.Collection(Of UltraTreeColumnSet)

        Default Public Overloads ReadOnly Property Item(ByVal key As String) As UltraTreeColumnSet
            Get
                For Each c As UltraTreeColumnSet In Me
                    If String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                Throw New KeyNotFoundException("No column set with key '" & key & "'.")
            End Get
        End Property
    End Class

    Public Class ColumnSettings
        Public Property AllowCellEdit As AllowCellEdit
        Public Property AllowColMoving As Infragistics.Win.Layout.GridBagLayoutAllowMoving
        Public Property AllowSorting As DefaultableBoolean
        Public Property AutoFitColumns As AutoFitColumns
        Public Property BorderStyleCell As UIElementBorderStyle
        Public Property ColumnAutoSizeMode As ColumnAutoSizeMode
        Public Property RootColumnSet As UltraTreeColumnSet
        Public Property TabNavigation As TabNavigation
        Public ReadOnly Property ColumnSets As New ColumnSetsCollection
    End Class

    Public Class UltraTreeNode
        Inherits TreeNode

        Friend Row As DataRow
        Friend Column As DataColumn

        Public Sub New(ByVal key As String, ByVal text As String)
            MyBase.New(text)
            Name = key
        End Sub

        Public ReadOnly Property Key As String
            Get
                Return Name
            End Get
        End Property

        Public Shadows ReadOnly Property Parent As UltraTreeNode
            Get
                Return TryCast(MyBase.Parent, UltraTreeNode)
            End Get
        End Property

        Public Shadows ReadOnly Property Nodes As UltraTreeNodesCollection
            Get
                Return New UltraTreeNodesCollection(MyBase.Nodes)
            End Get
        End Property
    End Class

    Public Class UltraTreeNodesCollection
        Implements IEnumerable

        Private ReadOnly _nodes As TreeNodeCollection

        Friend Sub New(ByVal nodes As TreeNodeCollection)
            _nodes = nodes
        End Sub

        Public Function Add(ByVal key As String, ByVal text As String) As UltraTreeNode
            Dim n As New UltraTreeNode(key, text)
            _nodes.Add(n)
            Return n
        End Function

        Friend Sub AddNode(ByVal n As UltraTreeNode)
            _nodes.Add(n)
        End Sub

        Public Sub Clear()
            _nodes.Clear()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _nodes.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraTreeNode
            Get
                Return DirectCast(_nodes(index), UltraTreeNode)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _nodes.GetEnumerator()
        End Function
    End Class

    Public Class SelectedNodesCollection
        Implements IEnumerable

        Private ReadOnly _list As New List(Of UltraTreeNode)

        Friend Sub New(ByVal node As UltraTreeNode)
            If node IsNot Nothing Then _list.Add(node)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraTreeNode
            Get
                Return _list(index)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    Public Class SelectEventArgs
        Inherits EventArgs
        Public ReadOnly Property NewSelections As SelectedNodesCollection
        Public Sub New(ByVal newSelections As SelectedNodesCollection)
            Me.NewSelections = newSelections
        End Sub
    End Class

    Public Delegate Sub AfterNodeSelectEventHandler(ByVal sender As Object, ByVal e As SelectEventArgs)

    Public Class UltraTree
        Inherits TreeView
        Implements ISupportInitialize

        Public ReadOnly Property ColumnSettings As New ColumnSettings
        Public Property Override As New Override
        ''' <summary>
        ''' ScrollBounds, NodeConnectorColor and Appearance are stored but never applied to the
        ''' plain TreeView here. The real tree uses them in its scrolling and drawing.
        ''' </summary>
        Public Property ScrollBounds As ScrollBounds
        Public Property NodeConnectorColor As Color
        Public Property Appearance As Appearance
        Public Shadows Event AfterSelect As AfterNodeSelectEventHandler

        Private _dataSource As Object

        Public Sub New()
            LabelEdit = True
            ShowNodeToolTips = True
        End Sub

        Public Shadows Property BorderStyle As UIElementBorderStyle
            Get
                ' Reads back Solid for any style other than None, because every such style is
                ' shown as Fixed3D. The real property returns the style that was set.
                Return If(MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None, UIElementBorderStyle.None, UIElementBorderStyle.Solid)
            End Get
            Set(ByVal value As UIElementBorderStyle)
                MyBase.BorderStyle = If(value = UIElementBorderStyle.None, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.Fixed3D)
            End Set
        End Property

        Public Shadows ReadOnly Property Nodes As UltraTreeNodesCollection
            Get
                Return New UltraTreeNodesCollection(MyBase.Nodes)
            End Get
        End Property

        Public ReadOnly Property ActiveNode As UltraTreeNode
            Get
                Return TryCast(SelectedNode, UltraTreeNode)
            End Get
        End Property

        Public ReadOnly Property SelectedNodes As SelectedNodesCollection
            Get
                ' Holds at most one node, the selected TreeView node, whatever
                ' Override.SelectionType says. The real tree can hold several selected nodes under
                ' Extended selection.
                Return New SelectedNodesCollection(ActiveNode)
            End Get
        End Property

        Public Function GetNodeFromPoint(ByVal x As Integer, ByVal y As Integer) As UltraTreeNode
            Return TryCast(GetNodeAt(x, y), UltraTreeNode)
        End Function

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(ByVal value As Object)
                _dataSource = value
                Bind()
            End Set
        End Property

        ''' <summary>
        ''' dataMember is ignored here, so the whole DataSet is shown with one root node per table.
        ''' The real tree binds to the named member.
        ''' </summary>
        Public Sub SetDataBinding(ByVal dataSource As Object, ByVal dataMember As String)
            Me.DataSource = dataSource
        End Sub

        ''' <summary>One root node for each table and one child node for each row.</summary>
        Private Sub Bind()
            ' Rows show as single-text nodes rather than as the real tree's cells laid out by
            ' column sets. The column sets made here only decide which edits are allowed.
            MyBase.Nodes.Clear()
            Dim ds As DataSet = TryCast(_dataSource, DataSet)
            If ds Is Nothing Then Return
            For Each table As DataTable In ds.Tables
                Dim exists As Boolean = False
                For Each cs As UltraTreeColumnSet In ColumnSettings.ColumnSets
                    If cs.Key = table.TableName Then exists = True
                Next
                If Not exists Then
                    Dim cs As New UltraTreeColumnSet With {.Key = table.TableName}
                    For Each dc As DataColumn In table.Columns
                        cs.Columns.Add(New UltraTreeNodeColumn(dc.ColumnName))
                    Next
                    ColumnSettings.ColumnSets.Add(cs)
                End If
                Dim root As UltraTreeNode = Nodes.Add(table.TableName, table.TableName)
                ' A row node shows its last column (the value) and has the first (the detail) as its tip.
                Dim col As DataColumn = table.Columns(table.Columns.Count - 1)
                For Each row As DataRow In table.Rows
                    Dim n As New UltraTreeNode("", CStr(If(IsDBNull(row(col)), "", row(col))))
                    n.Row = row
                    n.Column = col
                    n.ToolTipText = CStr(If(IsDBNull(row(0)), "", row(0)))
                    root.Nodes.AddNode(n)
                Next
            Next
        End Sub

        Protected Overrides Sub OnBeforeLabelEdit(ByVal e As NodeLabelEditEventArgs)
            Dim n As UltraTreeNode = TryCast(e.Node, UltraTreeNode)
            If n Is Nothing OrElse n.Row Is Nothing OrElse ColumnSettings.AllowCellEdit = AllowCellEdit.Disabled OrElse EditColumnLocked(n) Then e.CancelEdit = True
            MyBase.OnBeforeLabelEdit(e)
        End Sub

        Private Function EditColumnLocked(ByVal n As UltraTreeNode) As Boolean
            For Each cs As UltraTreeColumnSet In ColumnSettings.ColumnSets
                If cs.Key = n.Row.Table.TableName Then
                    For Each c As UltraTreeNodeColumn In cs.Columns
                        If c.Key = n.Column.ColumnName Then Return c.AllowCellEdit = AllowCellEdit.Disabled
                    Next
                End If
            Next
            Return False
        End Function

        ''' <summary>An edited row node writes its text back to its row.</summary>
        Protected Overrides Sub OnAfterLabelEdit(ByVal e As NodeLabelEditEventArgs)
            MyBase.OnAfterLabelEdit(e)
            Dim n As UltraTreeNode = TryCast(e.Node, UltraTreeNode)
            If e.CancelEdit OrElse e.Label Is Nothing OrElse n Is Nothing OrElse n.Row Is Nothing Then Return
            n.Row(n.Column) = e.Label
        End Sub

        ''' <summary>Ends an edit still open, so that its text reaches the data.</summary>
        Public Shadows Sub Update()
            If SelectedNode IsNot Nothing AndAlso SelectedNode.IsEditing Then SelectedNode.EndEdit(False)
            MyBase.Update()
        End Sub

        ''' <summary>The pressed node becomes the active one at once, so a drag that starts from it carries it.</summary>
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Dim n As TreeNode = GetNodeAt(e.X, e.Y)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Left AndAlso n IsNot Nothing AndAlso n IsNot SelectedNode Then SelectedNode = n
        End Sub

        Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            RaiseEvent AfterSelect(Me, New SelectEventArgs(SelectedNodes))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
