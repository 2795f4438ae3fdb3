' Stand-in for the Syncfusion Essential Diagram nodes: shapes (Line, PolyLine, Arc, Curve), filled
' shapes (Rectangle, RoundRect, Ellipse, Polygon, ClosedCurve), TextNode, BitmapNode, MetafileNode,
' Symbol, the node collection and the symbol palette. Each node draws itself as its styles say.
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports Syncfusion.Diagram.Base

Namespace Syncfusion.Windows.Forms.Diagram

    Public Interface INode
        Property Name() As String
        Property Location() As PointF
        Property Width() As Single
        Property Height() As Single
    End Interface

    ''' <summary>
    ''' A node fills its Bounds (model pixels). Its content is drawn in a box centred on the origin and
    ''' turned or mirrored by Orientation, so flips and quarter turns work for every kind of node.
    ''' </summary>
    <Serializable()> Public MustInherit Class Node
        Implements INode, ICloneable, IStyleOwner

        Private _name As String = ""
        Private _bounds As New RectangleF(0, 0, 1, 1)
        Private _orientation As NodeOrientation = NodeOrientation.Identity
        ''' <summary>The Model or Symbol whose Nodes hold this node.</summary>
        <NonSerialized()> Friend Parent As Object

        Public Property Name() As String Implements INode.Name
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                If value = _name Then Return
                Dim old As String = _name
                _name = value
                Changed(Me, "Name", old, value)
            End Set
        End Property

        Friend Property Bounds() As RectangleF
            Get
                Return _bounds
            End Get
            Set(ByVal value As RectangleF)
                If value.Width < 1 Then value.Width = 1
                If value.Height < 1 Then value.Height = 1
                If value = _bounds Then Return
                Dim old As RectangleF = _bounds
                _bounds = value
                Changed(Me, "Bounds", old, value)
            End Set
        End Property

        Friend Property Orientation() As NodeOrientation
            Get
                Return _orientation
            End Get
            Set(ByVal value As NodeOrientation)
                If value.Equals(_orientation) Then Return
                Dim old As NodeOrientation = _orientation
                _orientation = value
                Changed(Me, "Orientation", old, value)
            End Set
        End Property

        Public Property Location() As PointF Implements INode.Location
            Get
                Return _bounds.Location
            End Get
            Set(ByVal value As PointF)
                Bounds = New RectangleF(value, _bounds.Size)
            End Set
        End Property

        Public Property Width() As Single Implements INode.Width
            Get
                Return _bounds.Width
            End Get
            Set(ByVal value As Single)
                Bounds = New RectangleF(_bounds.X, _bounds.Y, value, _bounds.Height)
            End Set
        End Property

        Public Property Height() As Single Implements INode.Height
            Get
                Return _bounds.Height
            End Get
            Set(ByVal value As Single)
                Bounds = New RectangleF(_bounds.X, _bounds.Y, _bounds.Width, value)
            End Set
        End Property

        ''' <summary>The model this node belongs to, directly or through a symbol.</summary>
        Friend ReadOnly Property OwnerModel() As Model
            Get
                If TypeOf Parent Is Model Then Return DirectCast(Parent, Model)
                If TypeOf Parent Is Node Then Return DirectCast(Parent, Node).OwnerModel
                Return Nothing
            End Get
        End Property

        Protected Friend Sub Changed(ByVal target As Object, ByVal name As String, ByVal oldValue As Object, ByVal newValue As Object)
            Dim m As Model = OwnerModel
            If m IsNot Nothing Then m.NodeChanged(Me, target, name, oldValue, newValue)
        End Sub

        Private Sub OnStyleChanged(ByVal style As Object, ByVal name As String, ByVal oldValue As Object, ByVal newValue As Object) Implements IStyleOwner.OnStyleChanged
            Changed(style, name, oldValue, newValue)
            StyleChanged(style)
        End Sub

        Protected Overridable Sub StyleChanged(ByVal style As Object)
        End Sub

        Protected Function Adopt(Of T As StyleBase)(ByVal style As T) As T
            style.Owner = Me
            Return style
        End Function

        ''' <summary>Draws the node in model coordinates.</summary>
        Public Sub Draw(ByVal g As Graphics)
            DrawIn(g, _bounds)
        End Sub

        Friend Sub DrawIn(ByVal g As Graphics, ByVal box As RectangleF)
            Dim state As GraphicsState = g.Save()
            Try
                Using m As Matrix = _orientation.ToMatrix(box.X + box.Width / 2, box.Y + box.Height / 2)
                    g.MultiplyTransform(m)
                End Using
                DrawContent(g, ContentBox(box))
            Finally
                g.Restore(state)
            End Try
        End Sub

        Private Function ContentBox(ByVal box As RectangleF) As RectangleF
            Dim w As Single = box.Width, h As Single = box.Height
            If _orientation.SwapsAxes Then
                w = box.Height
                h = box.Width
            End If
            Return New RectangleF(-w / 2, -h / 2, w, h)
        End Function

        Protected MustOverride Sub DrawContent(ByVal g As Graphics, ByVal r As RectangleF)

        ''' <summary>The outline in content coordinates; Nothing for nodes hit by their box.</summary>
        Friend Overridable Function ContentPath(ByVal r As RectangleF) As GraphicsPath
            Return Nothing
        End Function

        ''' <summary>True when p (model coordinates) is on the node; tolerance widens thin lines.</summary>
        Friend Overridable Function HitTest(ByVal p As PointF, ByVal tolerance As Single) As Boolean
            Dim path As GraphicsPath = ContentPath(ContentBox(_bounds))
            If path Is Nothing Then Return RectangleF.Inflate(_bounds, tolerance, tolerance).Contains(p)
            Using path
                Using m As Matrix = _orientation.ToMatrix(_bounds.X + _bounds.Width / 2, _bounds.Y + _bounds.Height / 2)
                    path.Transform(m)
                End Using
                If IsFilled AndAlso path.IsVisible(p) Then Return True
                Using pen As New Pen(Color.Black, Math.Max(tolerance * 2, LineWidthForHit()))
                    Return path.IsOutlineVisible(p, pen)
                End Using
            End Using
        End Function

        Protected Overridable ReadOnly Property IsFilled() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overridable Function LineWidthForHit() As Single
            Return 1
        End Function

        Friend Sub Flip(ByVal horizontal As Boolean)
            Orientation = _orientation.Then(If(horizontal, NodeOrientation.FlipX, NodeOrientation.FlipY))
        End Sub

        ''' <summary>Quarter turns clockwise about the centre.</summary>
        Friend Sub Rotate(ByVal quarterTurns As Integer)
            quarterTurns = ((quarterTurns Mod 4) + 4) Mod 4
            If quarterTurns = 0 Then Return
            Dim o As NodeOrientation = _orientation
            For i As Integer = 1 To quarterTurns
                o = o.Then(NodeOrientation.Quarter)
            Next
            Dim c As New PointF(_bounds.X + _bounds.Width / 2, _bounds.Y + _bounds.Height / 2)
            If quarterTurns Mod 2 = 1 Then
                Bounds = New RectangleF(c.X - _bounds.Height / 2, c.Y - _bounds.Width / 2, _bounds.Height, _bounds.Width)
            End If
            Orientation = o
        End Sub

        ''' <summary>A deep copy that belongs to no model.</summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            Dim f As New BinaryFormatter
            Using ms As New MemoryStream
                f.Serialize(ms, Me)
                ms.Position = 0
                Return f.Deserialize(ms)
            End Using
        End Function
    End Class

    ''' <summary>A node with an outline (LineStyle).</summary>
    <Serializable()> Public MustInherit Class Shape
        Inherits Node
        Private _lineStyle As LineStyle

        Protected Sub New()
            _lineStyle = Adopt(New LineStyle)
        End Sub

        Public ReadOnly Property LineStyle() As LineStyle
            Get
                Return _lineStyle
            End Get
        End Property

        Protected Overrides ReadOnly Property IsFilled() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides Function LineWidthForHit() As Single
            Return _lineStyle.LineWidth
        End Function

        Protected Overrides Sub DrawContent(ByVal g As Graphics, ByVal r As RectangleF)
            Using path As GraphicsPath = ContentPath(r)
                DrawOutline(g, path)
            End Using
        End Sub

        Protected Sub DrawOutline(ByVal g As Graphics, ByVal path As GraphicsPath)
            If path Is Nothing Then Return
            Dim pen As Pen = _lineStyle.CreatePen()
            If pen Is Nothing Then Return
            Using pen
                g.DrawPath(pen, path)
            End Using
        End Sub
    End Class

    ''' <summary>A shape made from points, kept as fractions of its box so it scales with it.</summary>
    <Serializable()> Public MustInherit Class PointShape
        Inherits Shape
        Private _points As PointF()

        Protected Sub New(ByVal points As PointF())
            If points Is Nothing OrElse points.Length = 0 Then points = New PointF() {New PointF(0, 0), New PointF(1, 1)}
            Dim minX As Single = Single.MaxValue, minY As Single = Single.MaxValue
            Dim maxX As Single = Single.MinValue, maxY As Single = Single.MinValue
            For Each p As PointF In points
                minX = Math.Min(minX, p.X) : maxX = Math.Max(maxX, p.X)
                minY = Math.Min(minY, p.Y) : maxY = Math.Max(maxY, p.Y)
            Next
            Dim w As Single = Math.Max(1, maxX - minX), h As Single = Math.Max(1, maxY - minY)
            ReDim _points(points.Length - 1)
            For i As Integer = 0 To points.Length - 1
                _points(i) = New PointF((points(i).X - minX) / w, (points(i).Y - minY) / h)
            Next
            Bounds = New RectangleF(minX, minY, w, h)
        End Sub

        Protected Function PointsIn(ByVal r As RectangleF) As PointF()
            Dim pts(_points.Length - 1) As PointF
            For i As Integer = 0 To _points.Length - 1
                pts(i) = New PointF(r.X + _points(i).X * r.Width, r.Y + _points(i).Y * r.Height)
            Next
            Return pts
        End Function
    End Class

    <Serializable()> Public Class Line
        Inherits PointShape

        Public Sub New()
            Me.New(New PointF(0, 0), New PointF(100, 0))
        End Sub

        Public Sub New(ByVal startPoint As PointF, ByVal endPoint As PointF)
            MyBase.New(New PointF() {startPoint, endPoint})
        End Sub

        Friend Overrides Function ContentPath(ByVal r As RectangleF) As GraphicsPath
            Dim path As New GraphicsPath
            path.AddLines(PointsIn(r))
            Return path
        End Function
    End Class

    <Serializable()> Public Class PolyLine
        Inherits PointShape

        Public Sub New()
            Me.New(New PointF() {New PointF(0, 0), New PointF(50, 50), New PointF(100, 0)})
        End Sub

        Public Sub New(ByVal points As PointF())
            MyBase.New(points)
        End Sub

        Friend Overrides Function ContentPath(ByVal r As RectangleF) As GraphicsPath
            Dim path As New GraphicsPath
            path.AddLines(PointsIn(r))
            Return path
        End Function
    End Class

    <Serializable()> Public Class Curve
        Inherits PointShape

        Public Sub New()
            Me.New(New PointF() {New PointF(0, 50), New PointF(50, 0), New PointF(100, 50)})
        End Sub

        Public Sub New(ByVal points As PointF())
            MyBase.New(points)
        End Sub

        Friend Overrides Function ContentPath(ByVal r As RectangleF) As GraphicsPath
            Dim path As New GraphicsPath
            Dim pts As PointF() = PointsIn(r)
            If pts.Length < 2 Then Return path
            path.AddCurve(pts)
            Return path
        End Function
    End Class

    ''' <summary>A quarter ellipse from the box's top-left corner to its bottom-right corner.</summary>
    <Serializable()> Public Class Arc
        Inherits Shape

        Public Sub New()
            Me.New(New RectangleF(0, 0, 100, 100))
        End Sub

        Public Sub New(ByVal bounds As RectangleF)
            Me.Bounds = bounds
        End Sub

        Friend Overrides Function ContentPath(ByVal r As RectangleF) As GraphicsPath
            Dim path As New GraphicsPath
            path.AddArc(New RectangleF(r.X - r.Width, r.Y, r.Width * 2, r.Height * 2), 270, 90)
            Return path
        End Function
    End Class

    ''' <summary>A shape with an interior (FillStyle) and a drop shadow (ShadowStyle).</summary>
    <Serializable()> Public MustInherit Class FilledShape
        Inherits PointShape
        Private _fillStyle As FillStyle
        Private _shadowStyle As ShadowStyle

        Protected Sub New(ByVal points As PointF())
            MyBase.New(points)
            _fillStyle = Adopt(New FillStyle)
            _shadowStyle = Adopt(New ShadowStyle)
        End Sub

        Public ReadOnly Property FillStyle() As FillStyle
            Get
                Return _fillStyle
            End Get
        End Property

        Public ReadOnly Property ShadowStyle() As ShadowStyle
            Get
                Return _shadowStyle
            End Get
        End Property

        Protected Overrides ReadOnly Property IsFilled() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides Sub DrawContent(ByVal g As Graphics, ByVal r As RectangleF)
            Using path As GraphicsPath = ContentPath(r)
                If _shadowStyle.Visible Then
                    ' The offset is meant on the page, so it is turned back into content coordinates.
                    Dim o As PointF = Orientation.Unapply(New PointF(_shadowStyle.OffsetX, _shadowStyle.OffsetY))
                    Dim state As GraphicsState = g.Save()
                    g.TranslateTransform(o.X, o.Y)
                    Using b As New SolidBrush(StyleBase.WithAlpha(_shadowStyle.Color, _shadowStyle.AlphaFactor))
                        g.FillPath(b, path)
                    End Using
                    g.Restore(state)
                End If
                Using b As Brush = _fillStyle.CreateBrush(r)
                    g.FillPath(b, path)
                End Using
                DrawOutline(g, path)
            End Using
        End Sub
    End Class

    <Serializable()> Public Class Rectangle
        Inherits FilledShape

        Public Sub New()
            Me.New(New RectangleF(0, 0, 100, 60))
        End Sub

        Public Sub New(ByVal bounds As RectangleF)
            MyBase.New(Nothing)
            Me.Bounds = bounds
        End Sub

        Public Sub New(ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal height As Single)
            Me.New(New RectangleF(x, y, width, height))
        End Sub

        Friend Overrides Function ContentPath(ByVal r As RectangleF) As GraphicsPath
            Dim path As New GraphicsPath
            path.AddRectangle(r)
            Return path
        End Function
    End Class

    <Serializable()> Public Class RoundRect
        Inherits FilledShape

        Public Sub New()
            Me.New(New RectangleF(0, 0, 100, 60))
        End Sub

        Public Sub New(ByVal bounds As RectangleF)
            MyBase.New(Nothing)
            Me.Bounds = bounds
        End Sub

        Friend Overrides Function ContentPath(ByVal r As RectangleF) As GraphicsPath
            Dim path As New GraphicsPath
            Dim d As Single = Math.Max(1, Math.Min(r.Width, r.Height) / 4)
            path.AddArc(r.X, r.Y, d, d, 180, 90)
            path.AddArc(r.Right - d, r.Y, d, d, 270, 90)
            path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
            path.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
            path.CloseFigure()
            Return path
        End Function
    End Class

    <Serializable()> Public Class Ellipse
        Inherits FilledShape

        Public Sub New()
            Me.New(New RectangleF(0, 0, 100, 60))
        End Sub

        Public Sub New(ByVal bounds As RectangleF)
            MyBase.New(Nothing)
            Me.Bounds = bounds
        End Sub

        Public Sub New(ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal height As Single)
            Me.New(New RectangleF(x, y, width, height))
        End Sub

        Friend Overrides Function ContentPath(ByVal r As RectangleF) As GraphicsPath
            Dim path As New GraphicsPath
            path.AddEllipse(r)
            Return path
        End Function
    End Class

    <Serializable()> Public Class Polygon
        Inherits FilledShape

        Public Sub New()
            Me.New(New PointF() {New PointF(50, 0), New PointF(100, 100), New PointF(0, 100)})
        End Sub

        Public Sub New(ByVal points As PointF())
            MyBase.New(points)
        End Sub

        Friend Overrides Function ContentPath(ByVal r As RectangleF) As GraphicsPath
            Dim path As New GraphicsPath
            path.AddPolygon(PointsIn(r))
            Return path
        End Function
    End Class

    <Serializable()> Public Class ClosedCurve
        Inherits FilledShape

        Public Sub New()
            Me.New(New PointF() {New PointF(50, 0), New PointF(100, 100), New PointF(0, 100)})
        End Sub

        Public Sub New(ByVal points As PointF())
            MyBase.New(points)
        End Sub

        Friend Overrides Function ContentPath(ByVal r As RectangleF) As GraphicsPath
            Dim path As New GraphicsPath
            path.AddClosedCurve(PointsIn(r))
            Return path
        End Function
    End Class

    ''' <summary>
    ''' Text in a box. FillStyle.Color is the text colour, BackgroundStyle.Color fills the box and
    ''' BorderStyle draws round it. Setting the text or the font grows the box to fit the text.
    ''' </summary>
    <Serializable()> Public Class TextNode
        Inherits Node
        Private Const Padding As Single = 4
        Private _text As String = ""
        Private _fontStyle As TextFontStyle
        Private _fillStyle As FillStyle
        Private _backgroundStyle As BackgroundStyle
        Private _borderStyle As TextBorderStyle
        Private _hAlign As StringAlignment = StringAlignment.Center
        Private _vAlign As StringAlignment = StringAlignment.Center

        Public Sub New()
            _fontStyle = Adopt(New TextFontStyle)
            _fillStyle = Adopt(New FillStyle(Color.Black))
            _backgroundStyle = Adopt(New BackgroundStyle(Color.Transparent))
            _borderStyle = Adopt(New TextBorderStyle)
            Bounds = New RectangleF(0, 0, 100, 20)
        End Sub

        Public Sub New(ByVal text As String)
            Me.New()
            _text = If(text, "")
            SizeToText(New SizeF(0, 0))
        End Sub

        Public Property Text() As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                Dim old As String = _text
                _text = value
                GrowToText()
                If old <> value Then Changed(Me, "Text", old, value)
            End Set
        End Property

        Public ReadOnly Property FontStyle() As TextFontStyle
            Get
                Return _fontStyle
            End Get
        End Property

        Public ReadOnly Property FillStyle() As FillStyle
            Get
                Return _fillStyle
            End Get
        End Property

        Public ReadOnly Property BackgroundStyle() As BackgroundStyle
            Get
                Return _backgroundStyle
            End Get
        End Property

        Public ReadOnly Property BorderStyle() As TextBorderStyle
            Get
                Return _borderStyle
            End Get
        End Property

        Public Property HorizontalAlignment() As StringAlignment
            Get
                Return _hAlign
            End Get
            Set(ByVal value As StringAlignment)
                If value = _hAlign Then Return
                Dim old As StringAlignment = _hAlign
                _hAlign = value
                Changed(Me, "HorizontalAlignment", old, value)
            End Set
        End Property

        Public Property VerticalAlignment() As StringAlignment
            Get
                Return _vAlign
            End Get
            Set(ByVal value As StringAlignment)
                If value = _vAlign Then Return
                Dim old As StringAlignment = _vAlign
                _vAlign = value
                Changed(Me, "VerticalAlignment", old, value)
            End Set
        End Property

        ''' <summary>Sizes the box to the text; a maxSize width above 0 wraps the text at that width.</summary>
        Public Sub SizeToText(ByVal maxSize As SizeF)
            Dim s As SizeF = MeasureText(If(maxSize.Width > 0, maxSize.Width - Padding, 0))
            Dim w As Single = s.Width + Padding, h As Single = s.Height + Padding
            If maxSize.Width > 0 Then w = Math.Min(w, maxSize.Width)
            If maxSize.Height > 0 Then h = Math.Min(h, maxSize.Height)
            Bounds = New RectangleF(Location.X, Location.Y, w, h)
        End Sub

        Private Sub GrowToText()
            If _text.Length = 0 Then Return
            Dim s As SizeF = MeasureText(0)
            Dim w As Single = Math.Max(Width, s.Width + Padding), h As Single = Math.Max(Height, s.Height + Padding)
            Bounds = New RectangleF(Location.X, Location.Y, w, h)
        End Sub

        Protected Overrides Sub StyleChanged(ByVal style As Object)
            If style Is _fontStyle Then GrowToText()
        End Sub

        Private Function MeasureText(ByVal wrapWidth As Single) As SizeF
            Dim t As String = If(_text.Length = 0, " ", _text)
            Using bmp As New Bitmap(1, 1)
                Using g As Graphics = Graphics.FromImage(bmp)
                    Using f As Font = _fontStyle.CreateFont()
                        If wrapWidth > 0 Then Return g.MeasureString(t, f, CInt(Math.Ceiling(wrapWidth)))
                        Return g.MeasureString(t, f)
                    End Using
                End Using
            End Using
        End Function

        Protected Overrides Sub DrawContent(ByVal g As Graphics, ByVal r As RectangleF)
            If _backgroundStyle.Color.A > 0 Then
                Using b As New SolidBrush(_backgroundStyle.Color)
                    g.FillRectangle(b, r)
                End Using
            End If
            If _text.Length > 0 Then
                Using f As Font = _fontStyle.CreateFont()
                    Using b As New SolidBrush(StyleBase.WithAlpha(_fillStyle.Color, _fillStyle.ColorAlphaFactor))
                        Using sf As New StringFormat
                            sf.Alignment = _hAlign
                            sf.LineAlignment = _vAlign
                            ' Half the padding is kept as slack: at other scales (printing, zoom) the text measures a unit wider.
                            g.DrawString(_text, f, b, RectangleF.Inflate(r, -Padding / 4, -Padding / 4), sf)
                        End Using
                    End Using
                End Using
            End If
            If _borderStyle.ShowBorder AndAlso _borderStyle.BorderWidth > 0 Then
                Using p As New Pen(_borderStyle.BorderColor, _borderStyle.BorderWidth)
                    g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
                End Using
            End If
        End Sub
    End Class

    ''' <summary>A picture node; the file's bytes are kept, so the node saves and copies with its picture.</summary>
    <Serializable()> Public MustInherit Class ImageNode
        Inherits Shape
        Private _bytes As Byte()
        <NonSerialized()> Private _image As Image

        Protected Sub New(ByVal fileName As String)
            _bytes = File.ReadAllBytes(fileName)
            Dim img As Image = Picture
            Bounds = New RectangleF(0, 0, img.Width, img.Height)
            LineStyle.LineColor = Color.Transparent
        End Sub

        Friend ReadOnly Property Picture() As Image
            Get
                If _image Is Nothing Then _image = Image.FromStream(New MemoryStream(_bytes))
                Return _image
            End Get
        End Property

        Protected Overrides ReadOnly Property IsFilled() As Boolean
            Get
                Return True
            End Get
        End Property

        Friend Overrides Function ContentPath(ByVal r As RectangleF) As GraphicsPath
            Dim path As New GraphicsPath
            path.AddRectangle(r)
            Return path
        End Function

        Protected Overrides Sub DrawContent(ByVal g As Graphics, ByVal r As RectangleF)
            g.DrawImage(Picture, r)
            MyBase.DrawContent(g, r)
        End Sub
    End Class

    ''' <summary>A BMP, JPEG, GIF or PNG picture.</summary>
    <Serializable()> Public Class BitmapNode
        Inherits ImageNode

        Public Sub New(ByVal fileName As String)
            MyBase.New(fileName)
        End Sub
    End Class

    ''' <summary>An EMF or WMF picture.</summary>
    <Serializable()> Public Class MetafileNode
        Inherits ImageNode

        Public Sub New(ByVal fileName As String)
            MyBase.New(fileName)
        End Sub
    End Class

    ''' <summary>
    ''' A group of child shapes. Children keep the coordinates they were appended with; the symbol
    ''' maps that design box onto its own Bounds when it draws, so moving or sizing it moves them.
    ''' </summary>
    <Serializable()> Public Class Symbol
        Inherits Node
        Private _children As NodeCollection
        Private _design As RectangleF

        Public Sub New()
            _children = New NodeCollection
            _children.Owner = Me
        End Sub

        Public Sub AppendChild(ByVal child As INode)
            _children.Add(child)
            Dim u As RectangleF = DirectCast(_children(0), Node).Bounds
            For Each n As Node In _children
                u = RectangleF.Union(u, n.Bounds)
            Next
            _design = u
            Bounds = u
        End Sub

        Public Function GetChild(ByVal index As Integer) As INode
            Return _children(index)
        End Function

        Public ReadOnly Property ChildCount() As Integer
            Get
                Return _children.Count
            End Get
        End Property

        Protected Overrides Sub DrawContent(ByVal g As Graphics, ByVal r As RectangleF)
            If _design.Width <= 0 OrElse _design.Height <= 0 Then Return
            Dim sx As Single = r.Width / _design.Width, sy As Single = r.Height / _design.Height
            For Each n As Node In _children
                Dim b As RectangleF = n.Bounds
                n.DrawIn(g, New RectangleF(r.X + (b.X - _design.X) * sx, r.Y + (b.Y - _design.Y) * sy, b.Width * sx, b.Height * sy))
            Next
        End Sub

        <OnDeserialized()> Private Sub AfterLoad(ByVal context As StreamingContext)
            For Each n As Node In _children
                n.Parent = Me
            Next
        End Sub
    End Class

    ''' <summary>Nodes in drawing order (last on top). A model's or symbol's collection owns its nodes.</summary>
    <Serializable()> Public Class NodeCollection
        Inherits CollectionBase

        ''' <summary>The Model or Symbol that owns the nodes added here, or Nothing.</summary>
        Friend Owner As Object
        ''' <summary>The diagram whose selection this collection is.</summary>
        <NonSerialized()> Friend SelectionOf As Controls.Diagram

        Default Public Property Item(ByVal index As Integer) As INode
            Get
                Return DirectCast(InnerList(index), INode)
            End Get
            Set(ByVal value As INode)
                List(index) = value
            End Set
        End Property

        Public Function Add(ByVal node As INode) As Integer
            Return List.Add(node)
        End Function

        Public Sub Add(ByVal nodes As NodeCollection)
            For Each n As INode In nodes.InnerList.ToArray()
                List.Add(n)
            Next
        End Sub

        ''' <summary>Adds the given nodes, inserting them from index on.</summary>
        Public Sub Add(ByVal nodes As NodeCollection, ByVal index As Integer)
            For Each n As INode In nodes.InnerList.ToArray()
                List.Insert(Math.Min(index, Count), n)
                index += 1
            Next
        End Sub

        Public Sub Insert(ByVal index As Integer, ByVal node As INode)
            List.Insert(index, node)
        End Sub

        Public Sub Remove(ByVal node As INode)
            If List.Contains(node) Then List.Remove(node)
        End Sub

        Public Function Contains(ByVal node As INode) As Boolean
            Return InnerList.Contains(node)
        End Function

        Public Function IndexOf(ByVal node As INode) As Integer
            Return InnerList.IndexOf(node)
        End Function

        Protected Overrides Sub OnValidate(ByVal value As Object)
            If Not TypeOf value Is INode Then Throw New ArgumentException("Only nodes can be added.")
        End Sub

        Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
            Attach(value)
            Report(index, value, True)
        End Sub

        Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
            Detach(value)
            Report(index, value, False)
        End Sub

        Protected Overrides Sub OnSetComplete(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
            Detach(oldValue)
            Report(index, oldValue, False)
            Attach(newValue)
            Report(index, newValue, True)
        End Sub

        Private _clearing As Object()

        Protected Overrides Sub OnClear()
            _clearing = InnerList.ToArray()
        End Sub

        Protected Overrides Sub OnClearComplete()
            Dim old As Object() = _clearing
            _clearing = Nothing
            If old Is Nothing OrElse old.Length = 0 Then Return
            For i As Integer = old.Length - 1 To 0 Step -1
                Detach(old(i))
                Report(i, old(i), False)
            Next
        End Sub

        Private Sub Attach(ByVal value As Object)
            If Owner IsNot Nothing AndAlso TypeOf value Is Node Then DirectCast(value, Node).Parent = Owner
        End Sub

        Private Sub Detach(ByVal value As Object)
            If Owner IsNot Nothing AndAlso TypeOf value Is Node AndAlso DirectCast(value, Node).Parent Is Owner Then DirectCast(value, Node).Parent = Nothing
        End Sub

        Private Sub Report(ByVal index As Integer, ByVal value As Object, ByVal inserted As Boolean)
            If TypeOf Owner Is Model Then DirectCast(Owner, Model).NodesChanged(Me, index, DirectCast(value, Node), inserted)
            If SelectionOf IsNot Nothing Then SelectionOf.OnSelectionListChanged()
        End Sub
    End Class

    ''' <summary>A named set of symbols, stored SOAP-serialised in the Palettes/*.edp files.</summary>
    <Serializable()> Public Class SymbolPalette
        Private _name As String = ""
        Private _nodes As New NodeCollection

        Public Property Name() As String
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                _name = value
            End Set
        End Property

        Public ReadOnly Property Nodes() As NodeCollection
            Get
                Return _nodes
            End Get
        End Property

    End Class

End Namespace
