' Stand-in for the smaller Syncfusion parts the card designer names: the namespaces it imports
' (Syncfusion.Diagram, .Base, .Manipulation, .Principles, Syncfusion.LiveDiagram), the SOAP binder
' and assembly resolver used to read the symbol palettes, and the event argument and drag types.
Imports System.Reflection
Imports System.Runtime.Serialization

Namespace Syncfusion.Windows.Forms.Diagram

    Public Class PropertyEventArgs
        Inherits EventArgs
        Private ReadOnly _node As INode
        Private ReadOnly _propertyName As String

        Public Sub New(ByVal node As INode, ByVal propertyName As String)
            _node = node
            _propertyName = propertyName
        End Sub

        Public ReadOnly Property Node() As INode
            Get
                Return _node
            End Get
        End Property

        Public ReadOnly Property PropertyName() As String
            Get
                Return _propertyName
            End Get
        End Property
    End Class

    Public Class NodeCollectionEventArgs
        Inherits EventArgs
        Private ReadOnly _nodes As NodeCollection

        Public Sub New(ByVal nodes As NodeCollection)
            _nodes = nodes
        End Sub

        Public ReadOnly Property Nodes() As NodeCollection
            Get
                Return _nodes
            End Get
        End Property
    End Class

    ''' <summary>What a symbol palette hands to DoDragDrop; the diagram inserts copies of Nodes where it is dropped.</summary>
    Public Class DragDropData
        Private ReadOnly _nodes As New NodeCollection

        Public Sub New(ByVal nodes As NodeCollection)
            _nodes.Add(nodes)
        End Sub

        Public Sub New(ByVal node As INode)
            _nodes.Add(node)
        End Sub

        Public ReadOnly Property Nodes() As NodeCollection
            Get
                Return _nodes
            End Get
        End Property
    End Class

    ''' <summary>The diagram's tools. BusinessCardDesigner tells them apart by type.</summary>
    Public MustInherit Class Tool
        Private ReadOnly _name As String

        Protected Sub New(ByVal name As String)
            _name = name
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return _name
            End Get
        End Property
    End Class

    ''' <summary>Picks nodes by click, shift-click and rubber band.</summary>
    Public Class SelectTool
        Inherits Tool
        Public Sub New()
            MyBase.New("SelectTool")
        End Sub
    End Class

    Public Class MoveTool
        Inherits Tool
        Public Sub New()
            MyBase.New("MoveTool")
        End Sub
    End Class

    Public Class ResizeTool
        Inherits Tool
        Public Sub New()
            MyBase.New("ResizeTool")
        End Sub
    End Class

    Public Class TextTool
        Inherits Tool
        Public Sub New()
            MyBase.New("TextTool")
        End Sub
    End Class

    ''' <summary>Draws the shape its name says: LineTool, PolyLineTool, RectangleTool, RoundRectTool, EllipseTool, PolygonTool, CurveTool or ArcTool.</summary>
    Public Class ShapeTool
        Inherits Tool
        Public Sub New(ByVal name As String)
            MyBase.New(name)
        End Sub

        ''' <summary>Tools placed point by point, ended by a double-click.</summary>
        Friend ReadOnly Property ByPoints() As Boolean
            Get
                Return Name = "PolyLineTool" OrElse Name = "PolygonTool" OrElse Name = "CurveTool"
            End Get
        End Property
    End Class

End Namespace

Namespace Syncfusion.Diagram.Base

    ''' <summary>A quarter-turn or mirror of a node's content: a 2x2 matrix of -1, 0 and 1 (row-vector, as System.Drawing.Drawing2D.Matrix).</summary>
    <Serializable()> Public Structure NodeOrientation
        Public M11 As Integer, M12 As Integer, M21 As Integer, M22 As Integer

        Public Sub New(ByVal m11 As Integer, ByVal m12 As Integer, ByVal m21 As Integer, ByVal m22 As Integer)
            Me.M11 = m11 : Me.M12 = m12 : Me.M21 = m21 : Me.M22 = m22
        End Sub

        Public Shared ReadOnly Property Identity() As NodeOrientation
            Get
                Return New NodeOrientation(1, 0, 0, 1)
            End Get
        End Property

        Public Shared ReadOnly Property FlipX() As NodeOrientation
            Get
                Return New NodeOrientation(-1, 0, 0, 1)
            End Get
        End Property

        Public Shared ReadOnly Property FlipY() As NodeOrientation
            Get
                Return New NodeOrientation(1, 0, 0, -1)
            End Get
        End Property

        ''' <summary>A quarter turn clockwise on the screen.</summary>
        Public Shared ReadOnly Property Quarter() As NodeOrientation
            Get
                Return New NodeOrientation(0, 1, -1, 0)
            End Get
        End Property

        ''' <summary>This orientation followed by other.</summary>
        Public Function [Then](ByVal other As NodeOrientation) As NodeOrientation
            Return New NodeOrientation(M11 * other.M11 + M12 * other.M21, M11 * other.M12 + M12 * other.M22,
                                       M21 * other.M11 + M22 * other.M21, M21 * other.M12 + M22 * other.M22)
        End Function

        Public ReadOnly Property SwapsAxes() As Boolean
            Get
                Return M11 = 0
            End Get
        End Property

        Public Function ToMatrix(ByVal dx As Single, ByVal dy As Single) As Drawing2D.Matrix
            Return New Drawing2D.Matrix(M11, M12, M21, M22, dx, dy)
        End Function

        ''' <summary>Maps a page vector back into content coordinates (the inverse is the transpose).</summary>
        Public Function Unapply(ByVal v As PointF) As PointF
            Return New PointF(v.X * M11 + v.Y * M12, v.X * M21 + v.Y * M22)
        End Function
    End Structure

End Namespace

Namespace Syncfusion.Diagram.Principles

    ''' <summary>Grid snapping and the selection handles round a box.</summary>
    Public NotInheritable Class Geometry
        Private Sub New()
        End Sub

        Public Shared Function Snap(ByVal value As Single, ByVal spacing As Single) As Single
            If spacing <= 0 Then Return value
            Return CSng(Math.Round(value / spacing) * spacing)
        End Function

        ''' <summary>Handle centres clockwise from top-left: 0 TL, 1 T, 2 TR, 3 R, 4 BR, 5 B, 6 BL, 7 L.</summary>
        Public Shared Function HandlePoints(ByVal r As RectangleF) As PointF()
            Dim cx As Single = r.X + r.Width / 2, cy As Single = r.Y + r.Height / 2
            Return New PointF() {New PointF(r.Left, r.Top), New PointF(cx, r.Top), New PointF(r.Right, r.Top), New PointF(r.Right, cy),
                                 New PointF(r.Right, r.Bottom), New PointF(cx, r.Bottom), New PointF(r.Left, r.Bottom), New PointF(r.Left, cy)}
        End Function

        Public Shared Function FromPoints(ByVal a As PointF, ByVal b As PointF) As RectangleF
            Return RectangleF.FromLTRB(Math.Min(a.X, b.X), Math.Min(a.Y, b.Y), Math.Max(a.X, b.X), Math.Max(a.Y, b.Y))
        End Function

        ''' <summary>Box r with the edges that handle h moves shifted by d.</summary>
        Public Shared Function Resize(ByVal r As RectangleF, ByVal h As Integer, ByVal d As PointF) As RectangleF
            Dim l As Single = r.Left, t As Single = r.Top, rt As Single = r.Right, b As Single = r.Bottom
            If h = 0 OrElse h = 6 OrElse h = 7 Then l += d.X
            If h = 2 OrElse h = 3 OrElse h = 4 Then rt += d.X
            If h = 0 OrElse h = 1 OrElse h = 2 Then t += d.Y
            If h = 4 OrElse h = 5 OrElse h = 6 Then b += d.Y
            Return FromPoints(New PointF(l, t), New PointF(rt, b))
        End Function
    End Class

End Namespace

Namespace Syncfusion.Diagram

    ''' <summary>Draws the diagram's rulers in inches or millimetres.</summary>
    Public NotInheritable Class RulerPainter
        Private Sub New()
        End Sub

        ''' <summary>pageStart is the device position of the page's 0; scale is device pixels per model pixel.</summary>
        Public Shared Sub Paint(ByVal g As Graphics, ByVal band As System.Drawing.Rectangle, ByVal horizontal As Boolean, ByVal pageStart As Single, ByVal scale As Single, ByVal millimetres As Boolean)
            g.FillRectangle(SystemBrushes.Control, band)
            Dim unitPx As Single = If(millimetres, 96.0F / 25.4F, 96.0F) * scale
            Dim ticks As Integer = If(millimetres, 1, 8)  ' ticks per unit
            Dim labelEvery As Integer = If(millimetres, 10, 1)
            While unitPx * labelEvery < 30
                labelEvery *= 2
            End While
            Dim stepPx As Single = unitPx / ticks
            Dim stride As Integer = 1
            While stepPx * stride < 4
                stride *= 2
            End While
            Dim length As Single = If(horizontal, band.Width, band.Height)
            Dim origin As Single = If(horizontal, band.Left, band.Top)
            Dim first As Integer = CInt(Math.Floor((origin - pageStart) / stepPx))
            Dim last As Integer = CInt(Math.Ceiling((origin + length - pageStart) / stepPx))
            Dim depth As Single = If(horizontal, band.Height, band.Width)
            Using f As New Font(FontFamily.GenericSansSerif, 7)
                For i As Integer = first To last
                    If i Mod stride <> 0 Then Continue For
                    Dim pos As Single = pageStart + i * stepPx
                    Dim size As Single = depth / 4
                    Dim unitIndex As Integer = 0
                    Dim isUnit As Boolean = (i Mod ticks = 0)
                    If isUnit Then
                        unitIndex = i \ ticks
                        size = depth / 2
                        If millimetres AndAlso unitIndex Mod 5 <> 0 Then size = depth / 4
                    ElseIf Not millimetres AndAlso i Mod (ticks \ 2) = 0 Then
                        size = depth / 3
                    End If
                    Dim label As Boolean = isUnit AndAlso unitIndex Mod labelEvery = 0
                    If label Then size = depth
                    If horizontal Then
                        g.DrawLine(Pens.Black, pos, band.Bottom - size, pos, band.Bottom)
                        If label Then g.DrawString(unitIndex.ToString(), f, Brushes.Black, pos + 1, band.Top)
                    Else
                        g.DrawLine(Pens.Black, band.Right - size, pos, band.Right, pos)
                        If label Then g.DrawString(unitIndex.ToString(), f, Brushes.Black, band.Left, pos + 1)
                    End If
                Next
            End Using
            g.DrawRectangle(SystemPens.ControlDark, band.X, band.Y, band.Width - 1, band.Height - 1)
        End Sub
    End Class

End Namespace

Namespace Syncfusion.LiveDiagram

    ''' <summary>The clipboard shared by every diagram in the program: copies of the nodes last cut or copied.</summary>
    Public NotInheritable Class NodeClipboard
        Private Shared _nodes As New ArrayList

        Private Sub New()
        End Sub

        Public Shared Sub SetNodes(ByVal nodes As ArrayList)
            _nodes = nodes
        End Sub

        Public Shared ReadOnly Property Count() As Integer
            Get
                Return _nodes.Count
            End Get
        End Property

        ''' <summary>Fresh copies, so the clipboard can be pasted again.</summary>
        Public Shared Function GetCopies() As ArrayList
            Dim copies As New ArrayList
            For Each n As ICloneable In _nodes
                copies.Add(n.Clone())
            Next
            Return copies
        End Function
    End Class

End Namespace

Namespace Syncfusion.Runtime.Serialization

    ''' <summary>Gives the formatters that read palette files a binder for this library's types.</summary>
    Public NotInheritable Class AppStateSerializer
        Private Sub New()
        End Sub

        Public Shared ReadOnly Property CustomBinder() As SerializationBinder
            Get
                Return New DiagramBinder
            End Get
        End Property

        ''' <summary>Finds a type by its full name, in this library when the named Syncfusion assembly is not loaded.</summary>
        Private Class DiagramBinder
            Inherits SerializationBinder

            Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
                Dim t As Type = Nothing
                Try
                    t = Type.GetType(typeName & ", " & assemblyName, False)
                Catch ex As Exception
                End Try
                If t Is Nothing AndAlso assemblyName.StartsWith("Syncfusion", StringComparison.OrdinalIgnoreCase) Then
                    t = GetType(AppStateSerializer).Assembly.GetType(typeName, False)
                End If
                Return t
            End Function
        End Class
    End Class

End Namespace

Namespace Syncfusion

    Public NotInheritable Class DiagramBaseAssembly
        Private Sub New()
        End Sub

        ''' <summary>An AssemblyResolve handler: any Syncfusion assembly is this library.</summary>
        Public Shared Function AssemblyResolver(ByVal sender As Object, ByVal e As ResolveEventArgs) As Assembly
            If e.Name.StartsWith("Syncfusion", StringComparison.OrdinalIgnoreCase) Then Return GetType(DiagramBaseAssembly).Assembly
            Return Nothing
        End Function
    End Class

End Namespace
