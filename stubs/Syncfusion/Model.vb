' Stand-in for the Syncfusion Essential Diagram model (the card's nodes, size, background and its
' own properties), its undoable commands (InsertNodesCmd, SetPropertyCmd) and the change history.
Imports System.ComponentModel
Imports System.Reflection
Imports System.Runtime.Serialization
Imports Syncfusion.Diagram.Manipulation

Namespace Syncfusion.Windows.Forms.Diagram

    ''' <summary>
    ''' The document: nodes in drawing order on a page of Width x Height model pixels over its
    ''' BackgroundStyle. Every change to it or its nodes sets Modified. Programs derive their own
    ''' models from it (mark them Serializable); Diagram.SaveBinary writes the whole object.
    ''' </summary>
    <Serializable()> Public Class Model
        Implements ISupportInitialize, IStyleOwner

        Private _name As String = "Model"
        Private _width As Single = 816
        Private _height As Single = 1056
        Private _modified As Boolean
        Private _lineBridgeSize As Single
        Private _nodes As NodeCollection
        Private _backgroundStyle As BackgroundStyle
        Private _renderingStyle As RenderingStyle
        Private _lineStyle As LineStyle
        Private _shadowStyle As ShadowStyle
        ''' <summary>The diagram showing this model.</summary>
        <NonSerialized()> Friend Owner As Controls.Diagram

        Public Sub New()
            _nodes = New NodeCollection
            _nodes.Owner = Me
            _backgroundStyle = New BackgroundStyle(Color.White)
            _backgroundStyle.Owner = Me
            _renderingStyle = New RenderingStyle
            _renderingStyle.Owner = Me
            _lineStyle = New LineStyle
            _shadowStyle = New ShadowStyle
        End Sub

        Public Property Name() As String
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                _name = value
            End Set
        End Property

        Public Property Width() As Single
            Get
                Return _width
            End Get
            Set(ByVal value As Single)
                If value = _width Then Return
                _width = value
                _modified = True
                PageChanged()
            End Set
        End Property

        Public Property Height() As Single
            Get
                Return _height
            End Get
            Set(ByVal value As Single)
                If value = _height Then Return
                _height = value
                _modified = True
                PageChanged()
            End Set
        End Property

        Public Property Modified() As Boolean
            Get
                Return _modified
            End Get
            Set(ByVal value As Boolean)
                _modified = value
            End Set
        End Property

        ''' <summary>
        ''' Only stored in this stub. Draw and every other member here ignore it, so no bridges are
        ''' drawn where lines cross. Syncfusion's model uses it to size the bridges it draws where
        ''' lines cross.
        ''' </summary>
        Public Property LineBridgeSize() As Single
            Get
                Return _lineBridgeSize
            End Get
            Set(ByVal value As Single)
                _lineBridgeSize = value
            End Set
        End Property

        Public ReadOnly Property Nodes() As NodeCollection
            Get
                Return _nodes
            End Get
        End Property

        Public ReadOnly Property BackgroundStyle() As BackgroundStyle
            Get
                Return _backgroundStyle
            End Get
        End Property

        Public ReadOnly Property RenderingStyle() As RenderingStyle
            Get
                Return _renderingStyle
            End Get
        End Property

        ''' <summary>Default line style of the model (kept, not used in drawing).</summary>
        Public ReadOnly Property LineStyle() As LineStyle
            Get
                Return _lineStyle
            End Get
        End Property

        ''' <summary>Default shadow style of the model (kept, not used in drawing).</summary>
        Public ReadOnly Property ShadowStyle() As ShadowStyle
            Get
                Return _shadowStyle
            End Get
        End Property

        ''' <summary>Removes every node, leaving a fresh unmodified model; the history of the diagram showing it starts afresh.</summary>
        Public Sub Clear()
            If Owner IsNot Nothing Then
                Owner.SelectionList.Clear()
                Owner.Controller.ClearHistory()
                Owner.Controller.Replaying = True
            End If
            Try
                _nodes.Clear()
            Finally
                If Owner IsNot Nothing Then Owner.Controller.Replaying = False
            End Try
            _modified = False
            PageChanged()
        End Sub

        ''' <summary>Draws the page (background, then the nodes) in model coordinates.</summary>
        Public Sub Draw(ByVal g As Graphics)
            Draw(g, True)
        End Sub

        Friend Sub Draw(ByVal g As Graphics, ByVal withBackground As Boolean)
            g.SmoothingMode = _renderingStyle.SmoothingMode
            If _renderingStyle.SmoothingMode = SmoothingMode.HighQuality OrElse _renderingStyle.SmoothingMode = SmoothingMode.AntiAlias Then
                g.TextRenderingHint = Text.TextRenderingHint.AntiAlias
                g.InterpolationMode = InterpolationMode.HighQualityBicubic
            End If
            If withBackground Then _backgroundStyle.Paint(g, New RectangleF(0, 0, _width, _height))
            For Each n As Node In _nodes
                n.Draw(g)
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private Sub PageChanged()
            If Owner IsNot Nothing Then Owner.OnModelChanged()
        End Sub

        Private Sub OnStyleChanged(ByVal style As Object, ByVal name As String, ByVal oldValue As Object, ByVal newValue As Object) Implements IStyleOwner.OnStyleChanged
            If style Is _backgroundStyle Then _modified = True
            PageChanged()
        End Sub

        Friend Sub NodeChanged(ByVal node As Node, ByVal target As Object, ByVal name As String, ByVal oldValue As Object, ByVal newValue As Object)
            _modified = True
            If Owner Is Nothing Then Return
            Owner.Controller.Record(New PropertyChange(target, name, oldValue, newValue))
            Owner.OnNodePropertyChanged(node, name)
        End Sub

        Friend Sub NodesChanged(ByVal collection As NodeCollection, ByVal index As Integer, ByVal node As Node, ByVal inserted As Boolean)
            _modified = True
            If Owner Is Nothing Then Return
            Owner.Controller.Record(New CollectionChange(collection, index, node, inserted))
            PageChanged()
        End Sub

        <OnDeserialized()> Private Sub AfterLoad(ByVal context As StreamingContext)
            For Each n As Node In _nodes
                n.Parent = Me
            Next
        End Sub
    End Class

    ''' <summary>A change to the diagram, run by DiagramController.ExecuteCommand and undoable.</summary>
    Public MustInherit Class DiagramCommand
        Protected Friend MustOverride Sub Execute(ByVal diagram As Controls.Diagram)
    End Class

    ''' <summary>Adds Nodes to the model; Location (in device coordinates, as View.ViewToDeviceF gives) places their top-left.</summary>
    Public Class InsertNodesCmd
        Inherits DiagramCommand
        Private _nodes As New NodeCollection
        Private _location As PointF
        Private _locationSet As Boolean

        Public ReadOnly Property Nodes() As NodeCollection
            Get
                Return _nodes
            End Get
        End Property

        Public Property Location() As PointF
            Get
                Return _location
            End Get
            Set(ByVal value As PointF)
                _location = value
                _locationSet = True
            End Set
        End Property

        Protected Friend Overrides Sub Execute(ByVal diagram As Controls.Diagram)
            If _nodes.Count = 0 Then Return
            If _locationSet Then
                Dim target As PointF = diagram.View.DeviceToViewF(_location)
                Dim u As RectangleF = Controls.Diagram.UnionBounds(_nodes)
                For Each n As Node In _nodes
                    n.Location = New PointF(n.Location.X + target.X - u.X, n.Location.Y + target.Y - u.Y)
                Next
            End If
            For Each n As Node In _nodes
                diagram.Model.Nodes.Add(n)
            Next
        End Sub
    End Class

    ''' <summary>Sets one named style value (as the property panels name them) on every node given.</summary>
    Public Class SetPropertyCmd
        Inherits DiagramCommand
        Private _nodes As New NodeCollection
        Private _propertyName As String
        Private _propertyValue As Object

        Public ReadOnly Property Nodes() As NodeCollection
            Get
                Return _nodes
            End Get
        End Property

        Public Property PropertyName() As String
            Get
                Return _propertyName
            End Get
            Set(ByVal value As String)
                _propertyName = value
            End Set
        End Property

        Public Property PropertyValue() As Object
            Get
                Return _propertyValue
            End Get
            Set(ByVal value As Object)
                _propertyValue = value
            End Set
        End Property

        Protected Friend Overrides Sub Execute(ByVal diagram As Controls.Diagram)
            For Each n As INode In _nodes
                Apply(n, _propertyName, _propertyValue)
            Next
        End Sub

        Friend Shared Sub Apply(ByVal node As INode, ByVal name As String, ByVal value As Object)
            Dim shape As Shape = TryCast(node, Shape)
            Dim filled As FilledShape = TryCast(node, FilledShape)
            Dim text As TextNode = TryCast(node, TextNode)
            Select Case name
                Case "LineColor"
                    If shape IsNot Nothing Then shape.LineStyle.LineColor = CType(value, Color)
                Case "LineWidth"
                    If shape IsNot Nothing Then shape.LineStyle.LineWidth = CSng(value)
                Case "FillColor"
                    If filled IsNot Nothing Then filled.FillStyle.Color = CType(value, Color)
                    If text IsNot Nothing Then text.FillStyle.Color = CType(value, Color)
                Case "ShadowColor"
                    If filled IsNot Nothing Then filled.ShadowStyle.Color = CType(value, Color)
                Case "ShadowOffsetX"
                    If filled IsNot Nothing Then filled.ShadowStyle.OffsetX = CSng(value)
                Case "ShadowOffsetY"
                    If filled IsNot Nothing Then filled.ShadowStyle.OffsetY = CSng(value)
                Case "ShadowVisible"
                    If filled IsNot Nothing Then filled.ShadowStyle.Visible = CBool(value)
                Case "FontFamily"
                    If text IsNot Nothing Then text.FontStyle.Family = CStr(value)
                Case "FontSize"
                    If text IsNot Nothing Then text.FontStyle.PointSize = CSng(value)
                Case "FontStyle"
                    If text IsNot Nothing Then
                        Dim fs As System.Drawing.FontStyle = CType(value, System.Drawing.FontStyle)
                        text.FontStyle.Bold = (fs And System.Drawing.FontStyle.Bold) <> 0
                        text.FontStyle.Italic = (fs And System.Drawing.FontStyle.Italic) <> 0
                        text.FontStyle.Underline = (fs And System.Drawing.FontStyle.Underline) <> 0
                    End If
                Case "Text"
                    If text IsNot Nothing Then text.Text = CStr(value)
                Case "BackgroundColor"
                    If text IsNot Nothing Then text.BackgroundStyle.Color = CType(value, Color)
                Case "BorderColor"
                    If text IsNot Nothing Then text.BorderStyle.BorderColor = CType(value, Color)
                Case "BorderWidth"
                    If text IsNot Nothing Then text.BorderStyle.BorderWidth = CSng(value)
                Case "ShowBorder"
                    If text IsNot Nothing Then text.BorderStyle.ShowBorder = CBool(value)
                Case Else
                    Dim p As PropertyInfo = node.GetType().GetProperty(name)
                    If p IsNot Nothing AndAlso p.CanWrite Then p.SetValue(node, Convert.ChangeType(value, p.PropertyType), Nothing)
            End Select
        End Sub
    End Class

    ''' <summary>An undoable change made by the diagram itself (move, resize, align, order, delete ...).</summary>
    Friend Class ActionCmd
        Inherits DiagramCommand
        Private ReadOnly _action As Action(Of Controls.Diagram)

        Public Sub New(ByVal action As Action(Of Controls.Diagram))
            _action = action
        End Sub

        Protected Friend Overrides Sub Execute(ByVal diagram As Controls.Diagram)
            _action(diagram)
        End Sub
    End Class

End Namespace

Namespace Syncfusion.Diagram.Manipulation

    ''' <summary>One recorded change to a model; undo reverts it, redo applies it again.</summary>
    Public MustInherit Class ChangeRecord
        Public MustOverride Sub Apply()
        Public MustOverride Sub Revert()
    End Class

    ''' <summary>A property of a node or style went from OldValue to NewValue.</summary>
    Public Class PropertyChange
        Inherits ChangeRecord
        Private ReadOnly _target As Object
        Private ReadOnly _name As String
        Private ReadOnly _old As Object
        Private ReadOnly _new As Object

        Public Sub New(ByVal target As Object, ByVal name As String, ByVal oldValue As Object, ByVal newValue As Object)
            _target = target
            _name = name
            _old = oldValue
            _new = newValue
        End Sub

        Private Sub SetTo(ByVal value As Object)
            Dim p As PropertyInfo = _target.GetType().GetProperty(_name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
            If p IsNot Nothing Then p.SetValue(_target, value, Nothing)
        End Sub

        Public Overrides Sub Apply()
            SetTo(_new)
        End Sub

        Public Overrides Sub Revert()
            SetTo(_old)
        End Sub
    End Class

    ''' <summary>A node was inserted into or removed from a collection at an index.</summary>
    Public Class CollectionChange
        Inherits ChangeRecord
        Private ReadOnly _collection As Syncfusion.Windows.Forms.Diagram.NodeCollection
        Private ReadOnly _index As Integer
        Private ReadOnly _node As Syncfusion.Windows.Forms.Diagram.INode
        Private ReadOnly _inserted As Boolean

        Public Sub New(ByVal collection As Syncfusion.Windows.Forms.Diagram.NodeCollection, ByVal index As Integer, ByVal node As Syncfusion.Windows.Forms.Diagram.INode, ByVal inserted As Boolean)
            _collection = collection
            _index = index
            _node = node
            _inserted = inserted
        End Sub

        Private Sub Put(ByVal insert As Boolean)
            If insert Then
                _collection.Insert(Math.Min(_index, _collection.Count), _node)
            Else
                _collection.Remove(_node)
            End If
        End Sub

        Public Overrides Sub Apply()
            Put(_inserted)
        End Sub

        Public Overrides Sub Revert()
            Put(Not _inserted)
        End Sub
    End Class

    ''' <summary>One step of the history: the changes of one command or of one burst of direct edits.</summary>
    Public Class HistoryEntry
        Private ReadOnly _changes As New ArrayList

        Public Sub Add(ByVal change As ChangeRecord)
            _changes.Add(change)
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return _changes.Count
            End Get
        End Property

        Public Sub Undo()
            For i As Integer = _changes.Count - 1 To 0 Step -1
                DirectCast(_changes(i), ChangeRecord).Revert()
            Next
        End Sub

        Public Sub Redo()
            For Each c As ChangeRecord In _changes
                c.Apply()
            Next
        End Sub
    End Class

End Namespace
