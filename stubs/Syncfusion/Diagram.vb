' Stand-in for the Syncfusion Essential Diagram control (Syncfusion.Windows.Forms.Diagram.Controls.Diagram)
' with its View (zoom, origin, grid, rulers), Controller (commands, history, z-order, sizes, tool
' events) and the mouse tools: select, move, resize, text and the shape drawing tools.
Imports System.IO
Imports System.Windows.Forms
Imports System.Runtime.Serialization.Formatters.Binary
Imports Syncfusion.Diagram.Manipulation
Imports Syncfusion.Diagram.Principles
Imports Syncfusion.LiveDiagram
Imports Syncfusion.Windows.Forms.Diagram

Namespace Syncfusion.Windows.Forms.Diagram

    Public Class Grid
        Private ReadOnly _view As DiagramView
        Private _visible As Boolean = True
        Private _gridStyle As GridStyle = GridStyle.Point
        Private _color As Color = Color.LightGray
        Private _dashStyle As DashStyle = DashStyle.Solid
        Private _dashOffset As Single
        Private _snapToGrid As Boolean

        Friend Sub New(ByVal view As DiagramView)
            _view = view
        End Sub

        Public Property Visible() As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                _view.Refresh()
            End Set
        End Property

        Public Property GridStyle() As GridStyle
            Get
                Return _gridStyle
            End Get
            Set(ByVal value As GridStyle)
                _gridStyle = value
                _view.Refresh()
            End Set
        End Property

        Public Property Color() As Color
            Get
                Return _color
            End Get
            Set(ByVal value As Color)
                _color = value
                _view.Refresh()
            End Set
        End Property

        Public Property DashStyle() As DashStyle
            Get
                Return _dashStyle
            End Get
            Set(ByVal value As DashStyle)
                _dashStyle = value
                _view.Refresh()
            End Set
        End Property

        ''' <summary>
        ''' This stub only stores the offset: PaintGrid sets the pen's DashStyle but never its
        ''' DashOffset, so dashed grid lines always start at the dash pattern's beginning, whereas
        ''' Syncfusion's grid draws its dashed lines with this offset applied.
        ''' </summary>
        Public Property DashOffset() As Single
            Get
                Return _dashOffset
            End Get
            Set(ByVal value As Single)
                _dashOffset = value
            End Set
        End Property

        Public Property SnapToGrid() As Boolean
            Get
                Return _snapToGrid
            End Get
            Set(ByVal value As Boolean)
                _snapToGrid = value
            End Set
        End Property

        ''' <summary>Grid step in model pixels: 1/8 inch, or 2 mm when the rulers show millimetres.</summary>
        Friend ReadOnly Property Spacing() As Single
            Get
                If _view.RulerUnits = MeasurementsUnit.Millimeter Then Return 2 * 96.0F / 25.4F
                Return 12.0F
            End Get
        End Property

        Friend Function Snap(ByVal p As PointF) As PointF
            If Not _snapToGrid Then Return p
            Return New PointF(Geometry.Snap(p.X, Spacing), Geometry.Snap(p.Y, Spacing))
        End Function
    End Class

    Public Class Ruler
        Private ReadOnly _view As DiagramView
        Private _visible As Boolean

        Friend Sub New(ByVal view As DiagramView)
            _view = view
        End Sub

        Public Property Visible() As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                _view.Changed()
            End Set
        End Property
    End Class

    ''' <summary>
    ''' How the model is shown. Magnification is in percent; Origin is the model point at the top-left
    ''' of the page area (the scroll position). "View" coordinates are device pixels from the page's
    ''' corner at the current zoom: DeviceToView of a mouse point divided by the zoom is a model point.
    ''' </summary>
    Public Class DiagramView
        Friend Const RulerSize As Integer = 20
        Private ReadOnly _diagram As Controls.Diagram
        Private _magnification As New Size(100, 100)
        Private _origin As PointF
        Private _rulerUnits As MeasurementsUnit = MeasurementsUnit.Inch
        Private ReadOnly _grid As Grid
        Private ReadOnly _hRuler As Ruler
        Private ReadOnly _vRuler As Ruler

        Friend Sub New(ByVal diagram As Controls.Diagram)
            _diagram = diagram
            _grid = New Grid(Me)
            _hRuler = New Ruler(Me)
            _vRuler = New Ruler(Me)
        End Sub

        Public Property Magnification() As Size
            Get
                Return _magnification
            End Get
            Set(ByVal value As Size)
                _magnification = New Size(Math.Max(1, value.Width), Math.Max(1, value.Height))
                Changed()
            End Set
        End Property

        Public Property Origin() As PointF
            Get
                Return _origin
            End Get
            Set(ByVal value As PointF)
                _origin = value
                Changed()
            End Set
        End Property

        Friend Sub SetOriginQuietly(ByVal value As PointF)
            _origin = value
            _diagram.Invalidate()
        End Sub

        Public Property RulerUnits() As MeasurementsUnit
            Get
                Return _rulerUnits
            End Get
            Set(ByVal value As MeasurementsUnit)
                _rulerUnits = value
                Refresh()
            End Set
        End Property

        Public ReadOnly Property Grid() As Grid
            Get
                Return _grid
            End Get
        End Property

        Public ReadOnly Property HorizontalRuler() As Ruler
            Get
                Return _hRuler
            End Get
        End Property

        Public ReadOnly Property VerticalRuler() As Ruler
            Get
                Return _vRuler
            End Get
        End Property

        Friend ReadOnly Property ScaleX() As Single
            Get
                Return _magnification.Width / 100.0F
            End Get
        End Property

        Friend ReadOnly Property ScaleY() As Single
            Get
                Return _magnification.Height / 100.0F
            End Get
        End Property

        ''' <summary>Device position of the page area's corner (after rulers and margin).</summary>
        Friend ReadOnly Property PageOffset() As PointF
            Get
                Return New PointF(If(_vRuler.Visible, RulerSize, 0) + Margin, If(_hRuler.Visible, RulerSize, 0) + Margin)
            End Get
        End Property

        ''' <summary>Room round the page when the diagram scrolls; none in a fixed preview.</summary>
        Friend ReadOnly Property Margin() As Integer
            Get
                Return If(_diagram.HScroll OrElse _diagram.VScroll, 12, 0)
            End Get
        End Property

        Public Function DeviceToView(ByVal p As Point) As PointF
            Return DeviceToViewF(New PointF(p.X, p.Y))
        End Function

        Friend Function DeviceToViewF(ByVal p As PointF) As PointF
            Dim off As PointF = PageOffset
            Return New PointF(p.X - off.X + _origin.X * ScaleX, p.Y - off.Y + _origin.Y * ScaleY)
        End Function

        Public Function ViewToDeviceF(ByVal p As PointF) As PointF
            Dim off As PointF = PageOffset
            Return New PointF(p.X + off.X - _origin.X * ScaleX, p.Y + off.Y - _origin.Y * ScaleY)
        End Function

        Friend Function DeviceToModel(ByVal p As PointF) As PointF
            Dim v As PointF = DeviceToViewF(p)
            Return New PointF(v.X / ScaleX, v.Y / ScaleY)
        End Function

        Friend Function ModelToDevice(ByVal p As PointF) As PointF
            Return ViewToDeviceF(New PointF(p.X * ScaleX, p.Y * ScaleY))
        End Function

        Friend Function ModelToDevice(ByVal r As RectangleF) As RectangleF
            Dim a As PointF = ModelToDevice(r.Location)
            Return New RectangleF(a.X, a.Y, r.Width * ScaleX, r.Height * ScaleY)
        End Function

        Public Sub Refresh()
            _diagram.Invalidate()
        End Sub

        Friend Sub Changed()
            _diagram.OnViewChanged()
        End Sub
    End Class

    ''' <summary>Runs commands into the history (Undo/Redo), orders and sizes the selection, reports tools.</summary>
    Public Class DiagramController
        Public Class ToolEventArgs
            Inherits EventArgs
            Private ReadOnly _tool As Tool

            Public Sub New(ByVal tool As Tool)
                _tool = tool
            End Sub

            Public ReadOnly Property Tool() As Tool
                Get
                    Return _tool
                End Get
            End Property
        End Class

        Public Delegate Sub ToolEventHandler(ByVal sender As Object, ByVal e As ToolEventArgs)
        ''' <summary>Raised when a tool has finished (a shape drawn, a text typed, a move or resize done).</summary>
        Public Event ToolDeactivate As ToolEventHandler

        Private ReadOnly _diagram As Controls.Diagram
        Private _maxHistory As Integer = 256
        Private ReadOnly _undo As New ArrayList
        Private ReadOnly _redo As New ArrayList
        Private _current As HistoryEntry
        Private _open As HistoryEntry
        Friend Replaying As Boolean

        Friend Sub New(ByVal diagram As Controls.Diagram)
            _diagram = diagram
        End Sub

        Public Property MaxHistory() As Integer
            Get
                Return _maxHistory
            End Get
            Set(ByVal value As Integer)
                _maxHistory = Math.Max(1, value)
                Trim()
            End Set
        End Property

        ''' <summary>Runs the command; its changes become one step of the history.</summary>
        Public Sub ExecuteCommand(ByVal cmd As DiagramCommand)
            If _current IsNot Nothing Then
                cmd.Execute(_diagram)
                Return
            End If
            CloseGroup()
            Dim entry As New HistoryEntry
            _current = entry
            Try
                cmd.Execute(_diagram)
            Finally
                _current = Nothing
            End Try
            If entry.Count > 0 Then Push(entry)
            _diagram.PruneSelection()
            _diagram.Invalidate()
        End Sub

        ''' <summary>
        ''' A change to the model. Outside a command, changes made one after another (a property panel
        ''' setting several values) gather into one step, which ends with the current UI event, the next
        ''' command, a selection change or Undo/Redo.
        ''' </summary>
        Friend Sub Record(ByVal change As ChangeRecord)
            If Replaying Then Return
            If _current IsNot Nothing Then
                _current.Add(change)
                Return
            End If
            If _open Is Nothing Then
                Dim entry As New HistoryEntry
                _open = entry
                Push(entry)
                If _diagram.IsHandleCreated Then
                    _diagram.BeginInvoke(New MethodInvoker(Sub()
                                                               If _open Is entry Then _open = Nothing
                                                           End Sub))
                End If
            End If
            _open.Add(change)
        End Sub

        Friend Sub CloseGroup()
            _open = Nothing
        End Sub

        Private Sub Push(ByVal entry As HistoryEntry)
            _undo.Add(entry)
            _redo.Clear()
            Trim()
        End Sub

        Private Sub Trim()
            While _undo.Count > _maxHistory
                _undo.RemoveAt(0)
            End While
        End Sub

        Friend Sub ClearHistory()
            _undo.Clear()
            _redo.Clear()
            _open = Nothing
        End Sub

        Friend ReadOnly Property CanUndo() As Boolean
            Get
                Return _undo.Count > 0
            End Get
        End Property

        Friend ReadOnly Property CanRedo() As Boolean
            Get
                Return _redo.Count > 0
            End Get
        End Property

        Friend Sub Undo()
            StepHistory(_undo, _redo, True)
        End Sub

        Friend Sub Redo()
            StepHistory(_redo, _undo, False)
        End Sub

        Private Sub StepHistory(ByVal source As ArrayList, ByVal target As ArrayList, ByVal back As Boolean)
            CloseGroup()
            If source.Count = 0 Then Return
            Dim entry As HistoryEntry = DirectCast(source(source.Count - 1), HistoryEntry)
            source.RemoveAt(source.Count - 1)
            Replaying = True
            Try
                If back Then entry.Undo() Else entry.Redo()
            Finally
                Replaying = False
            End Try
            target.Add(entry)
            _diagram.PruneSelection()
            _diagram.Invalidate()
        End Sub

        Public Sub SendToBack()
            _diagram.Reorder(0)
        End Sub

        Public Sub SendBackward()
            _diagram.Reorder(1)
        End Sub

        Public Sub BringForward()
            _diagram.Reorder(2)
        End Sub

        Public Sub BringToFront()
            _diagram.Reorder(3)
        End Sub

        ''' <summary>Gives every selected node the width of the first one selected.</summary>
        Public Sub SameWidth()
            _diagram.MakeSame(True, False)
        End Sub

        Public Sub SameHeight()
            _diagram.MakeSame(False, True)
        End Sub

        Public Sub SameSize()
            _diagram.MakeSame(True, True)
        End Sub

        Public Sub UpdateAllViews()
            _diagram.Invalidate()
        End Sub

        Friend Sub RaiseToolDeactivate(ByVal tool As Tool)
            RaiseEvent ToolDeactivate(Me, New ToolEventArgs(tool))
        End Sub
    End Class

End Namespace

Namespace Syncfusion.Windows.Forms.Diagram.Controls

    ''' <summary>
    ''' The diagram control: paints its Model through its View with grid, rulers and selection
    ''' handles, scrolls, and edits the model with the mouse (selection, move, resize, drawing tools,
    ''' in-place text), the clipboard and undoable commands.
    ''' </summary>
    Public Class Diagram
        Inherits Control

        Private Enum DragKind
            None
            Band
            Move
            Resize
            Draw
        End Enum

        Private _model As Model
        Private ReadOnly _view As DiagramView
        Private ReadOnly _controller As DiagramController
        Private ReadOnly _selection As NodeCollection
        Private ReadOnly _hBar As New HScrollBar
        Private ReadOnly _vBar As New VScrollBar
        Private _hScroll As Boolean = True
        Private _vScroll As Boolean = True
        Private _borderStyle As BorderStyle = BorderStyle.None
        Private _layoutManager As Object
        Private _smartSizeBox As Boolean
        Private _updatingBars As Boolean
        Private _selectionBatch As Integer
        Private _selectionDirty As Boolean
        Private _pasteCount As Integer

        Private ReadOnly _selectTool As New SelectTool
        Private _tool As Tool
        Private _points As New ArrayList
        Private _drag As DragKind = DragKind.None
        Private _dragStart As PointF
        Private _dragCurrent As PointF
        Private _deviceStart As Point
        Private _dragNode As Node
        Private _dragHandle As Integer

        Private _editor As TextBox
        Private _editNode As TextNode
        Private _editRect As RectangleF

        Public Event SelectionChanged(ByVal sender As Object, ByVal evtArgs As NodeCollectionEventArgs)
        Public Event PropertyChanged(ByVal sender As Object, ByVal evtArgs As PropertyEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.AppWorkspace
            _view = New DiagramView(Me)
            _controller = New DiagramController(Me)
            _selection = New NodeCollection
            _selection.SelectionOf = Me
            _tool = _selectTool
            _hBar.Dock = DockStyle.Bottom
            _vBar.Dock = DockStyle.Right
            AddHandler _hBar.ValueChanged, AddressOf ScrollBarMoved
            AddHandler _vBar.ValueChanged, AddressOf ScrollBarMoved
            Controls.Add(_hBar)
            Controls.Add(_vBar)
            Model = New Model
        End Sub

#Region " Properties "

        Public Property Model() As Model
            Get
                Return _model
            End Get
            Set(ByVal value As Model)
                If _model IsNot Nothing Then _model.Owner = Nothing
                _model = value
                If _model IsNot Nothing Then _model.Owner = Me
                _selection.Clear()
                _controller.ClearHistory()
                OnModelChanged()
            End Set
        End Property

        Public ReadOnly Property View() As DiagramView
            Get
                Return _view
            End Get
        End Property

        Public ReadOnly Property Controller() As DiagramController
            Get
                Return _controller
            End Get
        End Property

        ''' <summary>The selected nodes; changing it raises SelectionChanged.</summary>
        Public ReadOnly Property SelectionList() As NodeCollection
            Get
                Return _selection
            End Get
        End Property

        Public Shadows Property HScroll() As Boolean
            Get
                Return _hScroll
            End Get
            Set(ByVal value As Boolean)
                _hScroll = value
                _hBar.Visible = value
                OnViewChanged()
            End Set
        End Property

        Public Shadows Property VScroll() As Boolean
            Get
                Return _vScroll
            End Get
            Set(ByVal value As Boolean)
                _vScroll = value
                _vBar.Visible = value
                OnViewChanged()
            End Set
        End Property

        Public ReadOnly Property HScrollBar() As HScrollBar
            Get
                Return _hBar
            End Get
        End Property

        Public ReadOnly Property VScrollBar() As VScrollBar
            Get
                Return _vBar
            End Get
        End Property

        Public Property BorderStyle() As BorderStyle
            Get
                Return _borderStyle
            End Get
            Set(ByVal value As BorderStyle)
                _borderStyle = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' In this stub the layout manager is only kept: nothing here reads it, so the nodes are
        ''' never arranged by it, whereas in Syncfusion's Diagram an assigned layout manager lays
        ''' out the model's nodes.
        ''' </summary>
        Public Property LayoutManager() As Object
            Get
                Return _layoutManager
            End Get
            Set(ByVal value As Object)
                _layoutManager = value
            End Set
        End Property

        Public Property SmartSizeBox() As Boolean
            Get
                Return _smartSizeBox
            End Get
            Set(ByVal value As Boolean)
                _smartSizeBox = value
            End Set
        End Property

        Public ReadOnly Property CanUndo() As Boolean
            Get
                Return _controller.CanUndo
            End Get
        End Property

        Public ReadOnly Property CanRedo() As Boolean
            Get
                Return _controller.CanRedo
            End Get
        End Property

        Public ReadOnly Property CanCut() As Boolean
            Get
                Return _selection.Count > 0
            End Get
        End Property

        Public ReadOnly Property CanCopy() As Boolean
            Get
                Return _selection.Count > 0
            End Get
        End Property

        Public ReadOnly Property CanPaste() As Boolean
            Get
                Return NodeClipboard.Count > 0
            End Get
        End Property

#End Region

#Region " Notifications "

        Friend Sub OnModelChanged()
            UpdateScrollBars()
            Invalidate()
        End Sub

        Friend Sub OnViewChanged()
            UpdateScrollBars()
            Invalidate()
        End Sub

        Friend Sub OnNodePropertyChanged(ByVal node As Node, ByVal name As String)
            Invalidate()
            RaiseEvent PropertyChanged(Me, New PropertyEventArgs(node, name))
        End Sub

        Friend Sub OnSelectionListChanged()
            Invalidate()
            If _selectionBatch > 0 Then
                _selectionDirty = True
                Return
            End If
            _controller.CloseGroup()
            RaiseEvent SelectionChanged(Me, New NodeCollectionEventArgs(_selection))
        End Sub

        ''' <summary>Replaces the selection, raising SelectionChanged once.</summary>
        Private Sub SelectOnly(ByVal nodes As IEnumerable)
            _selectionBatch += 1
            Try
                _selection.Clear()
                For Each n As INode In nodes
                    If Not _selection.Contains(n) Then _selection.Add(n)
                Next
            Finally
                _selectionBatch -= 1
            End Try
            If _selectionDirty Then
                _selectionDirty = False
                OnSelectionListChanged()
            End If
        End Sub

        ''' <summary>Drops from the selection the nodes no longer on the page.</summary>
        Friend Sub PruneSelection()
            Dim keep As New ArrayList
            For Each n As INode In _selection
                If _model.Nodes.Contains(n) Then keep.Add(n)
            Next
            If keep.Count <> _selection.Count Then SelectOnly(keep)
        End Sub

        ''' <summary>The selected nodes that are on the page, in selection order.</summary>
        Private Function SelectedNodes() As ArrayList
            Dim list As New ArrayList
            For Each n As INode In _selection
                If TypeOf n Is Node AndAlso _model.Nodes.Contains(n) Then list.Add(n)
            Next
            Return list
        End Function

        Friend Shared Function UnionBounds(ByVal nodes As IEnumerable) As RectangleF
            Dim first As Boolean = True
            Dim u As RectangleF
            For Each n As Node In nodes
                If first Then u = n.Bounds Else u = RectangleF.Union(u, n.Bounds)
                first = False
            Next
            Return u
        End Function

#End Region

#Region " Scrolling and painting "

        Private Sub UpdateScrollBars()
            If _model Is Nothing OrElse _updatingBars Then Return
            _updatingBars = True
            Try
                Dim off As PointF = _view.PageOffset
                Dim clientW As Integer = ClientSize.Width - If(_vScroll, _vBar.Width, 0)
                Dim clientH As Integer = ClientSize.Height - If(_hScroll, _hBar.Height, 0)
                SetBar(_hBar, CInt(off.X + _model.Width * _view.ScaleX + _view.Margin), clientW, _view.Origin.X * _view.ScaleX)
                SetBar(_vBar, CInt(off.Y + _model.Height * _view.ScaleY + _view.Margin), clientH, _view.Origin.Y * _view.ScaleY)
                Dim o As New PointF(_hBar.Value / _view.ScaleX, _vBar.Value / _view.ScaleY)
                If o <> _view.Origin Then _view.SetOriginQuietly(o)
            Finally
                _updatingBars = False
            End Try
        End Sub

        Private Shared Sub SetBar(ByVal bar As ScrollBar, ByVal content As Integer, ByVal client As Integer, ByVal position As Single)
            Dim large As Integer = Math.Max(2, client)
            bar.Minimum = 0
            bar.Maximum = Math.Max(content - 1, large - 1)
            bar.LargeChange = large
            bar.SmallChange = 16
            Dim maxValue As Integer = Math.Max(0, bar.Maximum - large + 1)
            bar.Value = Math.Max(0, Math.Min(maxValue, CInt(position)))
        End Sub

        Private Sub ScrollBarMoved(ByVal sender As Object, ByVal e As EventArgs)
            If _updatingBars Then Return
            _view.SetOriginQuietly(New PointF(_hBar.Value / _view.ScaleX, _vBar.Value / _view.ScaleY))
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            UpdateScrollBars()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            If _model Is Nothing Then Return
            Dim off As PointF = _view.PageOffset
            Dim sx As Single = _view.ScaleX, sy As Single = _view.ScaleY
            Dim page As New RectangleF(0, 0, _model.Width, _model.Height)
            Dim state As GraphicsState = g.Save()
            g.TranslateTransform(off.X - _view.Origin.X * sx, off.Y - _view.Origin.Y * sy)
            g.ScaleTransform(sx, sy)
            Using shadow As New SolidBrush(Color.FromArgb(90, Color.Black))
                g.FillRectangle(shadow, 3 / sx, 3 / sy, page.Width, page.Height)
            End Using
            g.FillRectangle(Brushes.White, page)
            _model.BackgroundStyle.Paint(g, page)
            If _view.Grid.Visible Then PaintGrid(g, page, sx)
            _model.Draw(g, False)
            Using border As New Pen(Color.Gray, 0)
                g.DrawRectangle(border, 0, 0, page.Width, page.Height)
            End Using
            PaintToolPreview(g)
            g.Restore(state)
            g.SmoothingMode = SmoothingMode.None
            PaintSelection(g)
            If _drag = DragKind.Band Then
                Using p As New Pen(Color.Black) With {.DashStyle = DashStyle.Dot}
                    Dim r As RectangleF = _view.ModelToDevice(Geometry.FromPoints(_dragStart, _dragCurrent))
                    g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
                End Using
            End If
            Dim bottom As Integer = ClientSize.Height - If(_hScroll, _hBar.Height, 0)
            Dim right As Integer = ClientSize.Width - If(_vScroll, _vBar.Width, 0)
            Dim millimetres As Boolean = _view.RulerUnits = MeasurementsUnit.Millimeter
            If _view.HorizontalRuler.Visible Then
                Syncfusion.Diagram.RulerPainter.Paint(g, New System.Drawing.Rectangle(0, 0, right, DiagramView.RulerSize), True, _view.ModelToDevice(PointF.Empty).X, sx, millimetres)
            End If
            If _view.VerticalRuler.Visible Then
                Syncfusion.Diagram.RulerPainter.Paint(g, New System.Drawing.Rectangle(0, 0, DiagramView.RulerSize, bottom), False, _view.ModelToDevice(PointF.Empty).Y, sy, millimetres)
            End If
            If _borderStyle <> BorderStyle.None Then ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            MyBase.OnPaint(e)
        End Sub

        Private Sub PaintGrid(ByVal g As Graphics, ByVal page As RectangleF, ByVal scale As Single)
            Dim stepSize As Single = _view.Grid.Spacing
            While stepSize * scale < 5
                stepSize *= 2
            End While
            If _view.Grid.GridStyle = GridStyle.Point Then
                Using b As New SolidBrush(_view.Grid.Color)
                    Dim dot As Single = 1 / scale
                    Dim x As Single = stepSize
                    While x < page.Width
                        Dim y As Single = stepSize
                        While y < page.Height
                            g.FillRectangle(b, x, y, dot, dot)
                            y += stepSize
                        End While
                        x += stepSize
                    End While
                End Using
            Else
                Using p As New Pen(_view.Grid.Color, 0)
                    p.DashStyle = _view.Grid.DashStyle
                    Dim x As Single = stepSize
                    While x < page.Width
                        g.DrawLine(p, x, 0, x, page.Height)
                        x += stepSize
                    End While
                    Dim y As Single = stepSize
                    While y < page.Height
                        g.DrawLine(p, 0, y, page.Width, y)
                        y += stepSize
                    End While
                End Using
            End If
        End Sub

        Private Sub PaintSelection(ByVal g As Graphics)
            Dim nodes As ArrayList = SelectedNodes()
            Dim offset As PointF = PointF.Empty
            For Each n As Node In nodes
                Dim r As RectangleF = _view.ModelToDevice(n.Bounds)
                Using p As New Pen(Color.SteelBlue) With {.DashStyle = DashStyle.Dash}
                    g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
                End Using
                For Each h As PointF In Geometry.HandlePoints(r)
                    g.FillRectangle(Brushes.White, h.X - 3, h.Y - 3, 6, 6)
                    g.DrawRectangle(Pens.Black, h.X - 3, h.Y - 3, 6, 6)
                Next
                If _drag = DragKind.Move Then
                    Dim d As PointF = MoveDelta()
                    Using p As New Pen(Color.Black) With {.DashStyle = DashStyle.Dot}
                        Dim m As RectangleF = _view.ModelToDevice(New RectangleF(n.Bounds.X + d.X, n.Bounds.Y + d.Y, n.Bounds.Width, n.Bounds.Height))
                        g.DrawRectangle(p, m.X, m.Y, m.Width, m.Height)
                    End Using
                End If
            Next
            If _drag = DragKind.Resize AndAlso _dragNode IsNot Nothing Then
                Using p As New Pen(Color.Black) With {.DashStyle = DashStyle.Dot}
                    Dim m As RectangleF = _view.ModelToDevice(ResizedBounds())
                    g.DrawRectangle(p, m.X, m.Y, m.Width, m.Height)
                End Using
            End If
        End Sub

        ''' <summary>The shape being drawn, in model coordinates.</summary>
        Private Sub PaintToolPreview(ByVal g As Graphics)
            If _tool Is _selectTool Then Return
            Using p As New Pen(Color.Black, 0) With {.DashStyle = DashStyle.Dash}
                Dim st As ShapeTool = TryCast(_tool, ShapeTool)
                If st IsNot Nothing AndAlso st.ByPoints Then
                    If _points.Count = 0 Then Return
                    Dim pts As New ArrayList(_points)
                    pts.Add(_dragCurrent)
                    Dim arr As PointF() = DirectCast(pts.ToArray(GetType(PointF)), PointF())
                    If st.Name = "PolygonTool" AndAlso arr.Length > 2 Then g.DrawPolygon(p, arr) Else g.DrawLines(p, arr)
                    Return
                End If
                If _drag <> DragKind.Draw Then Return
                Dim r As RectangleF = Geometry.FromPoints(_dragStart, _dragCurrent)
                Select Case _tool.Name
                    Case "LineTool"
                        g.DrawLine(p, _dragStart, _dragCurrent)
                    Case "EllipseTool"
                        g.DrawEllipse(p, r)
                    Case "ArcTool"
                        If r.Width > 0 AndAlso r.Height > 0 Then g.DrawArc(p, New RectangleF(r.X - r.Width, r.Y, r.Width * 2, r.Height * 2), 270, 90)
                    Case Else
                        g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
                End Select
            End Using
        End Sub

#End Region

#Region " Mouse and keyboard "

        ''' <summary>Starts a tool by name: TextTool, LineTool, PolyLineTool, RectangleTool, RoundRectTool, EllipseTool, PolygonTool, CurveTool, ArcTool or SelectTool.</summary>
        Public Sub ActivateTool(ByVal toolName As String)
            CommitTextEdit()
            Select Case toolName
                Case "TextTool"
                    _tool = New TextTool
                Case "LineTool", "PolyLineTool", "RectangleTool", "RoundRectTool", "EllipseTool", "PolygonTool", "CurveTool", "ArcTool"
                    _tool = New ShapeTool(toolName)
                Case "SelectTool"
                    _tool = _selectTool
                Case Else
                    Return
            End Select
            _points.Clear()
            _drag = DragKind.None
            ' The selection is left alone: a SelectionChanged here would replace the drawing tip.
            If _tool IsNot _selectTool Then
                Cursor = Cursors.Cross
            Else
                Cursor = Cursors.Default
            End If
            Invalidate()
        End Sub

        ''' <summary>Back to selecting; ToolDeactivate is raised only when the tool made a node (now selected).</summary>
        Private Sub EndTool(ByVal madeNode As Boolean)
            Dim finished As Tool = _tool
            _tool = _selectTool
            _points.Clear()
            _drag = DragKind.None
            Cursor = Cursors.Default
            Invalidate()
            If madeNode Then _controller.RaiseToolDeactivate(finished)
        End Sub

        Private Function Snapped(ByVal p As PointF) As PointF
            Return _view.Grid.Snap(p)
        End Function

        ''' <summary>Topmost node under a model point.</summary>
        Private Function NodeAt(ByVal p As PointF) As Node
            Dim tolerance As Single = 3 / _view.ScaleX
            For i As Integer = _model.Nodes.Count - 1 To 0 Step -1
                Dim n As Node = DirectCast(_model.Nodes(i), Node)
                If n.HitTest(p, tolerance) Then Return n
            Next
            Return Nothing
        End Function

        Private Function HandleAt(ByVal device As Point, ByRef handle As Integer) As Node
            For Each n As Node In SelectedNodes()
                Dim hs As PointF() = Geometry.HandlePoints(_view.ModelToDevice(n.Bounds))
                For i As Integer = 0 To 7
                    If Math.Abs(hs(i).X - device.X) <= 4 AndAlso Math.Abs(hs(i).Y - device.Y) <= 4 Then
                        handle = i
                        Return n
                    End If
                Next
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If Not Focused Then Focus()
            CommitTextEdit()
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left OrElse _model Is Nothing Then Return
            Dim m As PointF = _view.DeviceToModel(New PointF(e.X, e.Y))
            _deviceStart = e.Location
            _dragCurrent = Snapped(m)
            If _tool Is _selectTool Then
                Dim handle As Integer
                Dim hn As Node = HandleAt(e.Location, handle)
                If hn IsNot Nothing AndAlso (Control.ModifierKeys And Keys.Shift) = 0 Then
                    _drag = DragKind.Resize
                    _dragNode = hn
                    _dragHandle = handle
                    _dragStart = m
                    _dragCurrent = m
                    Return
                End If
                Dim n As Node = NodeAt(m)
                If n IsNot Nothing Then
                    If (Control.ModifierKeys And Keys.Shift) <> 0 Then
                        If _selection.Contains(n) Then _selection.Remove(n) Else _selection.Add(n)
                        Return
                    End If
                    If Not _selection.Contains(n) Then SelectOnly(New Node() {n})
                    _drag = DragKind.Move
                    _dragNode = n
                    _dragStart = m
                    _dragCurrent = m
                Else
                    If (Control.ModifierKeys And Keys.Shift) = 0 AndAlso _selection.Count > 0 Then _selection.Clear()
                    _drag = DragKind.Band
                    _dragStart = m
                    _dragCurrent = m
                End If
                Return
            End If
            Dim st As ShapeTool = TryCast(_tool, ShapeTool)
            If st IsNot Nothing AndAlso st.ByPoints Then
                _points.Add(Snapped(m))
                Invalidate()
                Return
            End If
            _drag = DragKind.Draw
            _dragStart = Snapped(m)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If _model Is Nothing Then Return
            Dim m As PointF = _view.DeviceToModel(New PointF(e.X, e.Y))
            If _drag = DragKind.Move OrElse _drag = DragKind.Band OrElse _drag = DragKind.Resize Then
                _dragCurrent = m
                Invalidate()
            ElseIf _tool IsNot _selectTool Then
                _dragCurrent = Snapped(m)
                If _drag = DragKind.Draw OrElse _points.Count > 0 Then Invalidate()
            Else
                Dim handle As Integer
                If HandleAt(e.Location, handle) IsNot Nothing Then
                    Cursor = If(handle = 1 OrElse handle = 5, Cursors.SizeNS, If(handle = 3 OrElse handle = 7, Cursors.SizeWE, If(handle = 0 OrElse handle = 4, Cursors.SizeNWSE, Cursors.SizeNESW)))
                ElseIf NodeAt(m) IsNot Nothing Then
                    Cursor = Cursors.SizeAll
                Else
                    Cursor = Cursors.Default
                End If
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim kind As DragKind = _drag
            _drag = DragKind.None
            Dim moved As Boolean = Math.Abs(e.X - _deviceStart.X) > 2 OrElse Math.Abs(e.Y - _deviceStart.Y) > 2
            Select Case kind
                Case DragKind.Band
                    Dim band As RectangleF = Geometry.FromPoints(_dragStart, _dragCurrent)
                    Dim hits As New ArrayList
                    If (Control.ModifierKeys And Keys.Shift) <> 0 Then hits.AddRange(SelectedNodes())
                    For Each n As Node In _model.Nodes
                        If band.Contains(n.Bounds) AndAlso Not hits.Contains(n) Then hits.Add(n)
                    Next
                    If moved Then SelectOnly(hits)
                    Invalidate()
                Case DragKind.Move
                    If Not moved AndAlso _selection.Count > 1 Then SelectOnly(New Node() {_dragNode})
                    Dim d As PointF = MoveDelta()
                    If moved AndAlso (d.X <> 0 OrElse d.Y <> 0) Then
                        OffsetSelection(d.X, d.Y)
                        _controller.RaiseToolDeactivate(New MoveTool)
                    End If
                    Invalidate()
                Case DragKind.Resize
                    If moved Then
                        Dim n As Node = _dragNode
                        Dim r As RectangleF = ResizedBounds()
                        _controller.ExecuteCommand(New ActionCmd(Sub(d) n.Bounds = r))
                        _controller.RaiseToolDeactivate(New ResizeTool)
                    End If
                    Invalidate()
                Case DragKind.Draw
                    FinishDrag(moved)
            End Select
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim st As ShapeTool = TryCast(_tool, ShapeTool)
            If st IsNot Nothing AndAlso st.ByPoints Then
                FinishPoints(st)
                Return
            End If
            If _tool Is _selectTool AndAlso _model IsNot Nothing Then
                Dim t As TextNode = TryCast(NodeAt(_view.DeviceToModel(New PointF(e.X, e.Y))), TextNode)
                If t IsNot Nothing Then BeginTextEdit(t, t.Bounds)
            End If
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            Dim v As Integer = _vBar.Value - Math.Sign(e.Delta) * _vBar.SmallChange * 3
            _vBar.Value = Math.Max(0, Math.Min(Math.Max(0, _vBar.Maximum - _vBar.LargeChange + 1), v))
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Delete AndAlso Not e.Handled AndAlso _editor Is Nothing Then
                Delete()
                e.Handled = True
            End If
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Left, Keys.Right, Keys.Up, Keys.Down
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            If keyData = Keys.Escape AndAlso _tool IsNot _selectTool AndAlso _editor Is Nothing Then
                _points.Clear()
                EndTool(False)
                Return True
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Private Function MoveDelta() As PointF
            Dim d As New PointF(_dragCurrent.X - _dragStart.X, _dragCurrent.Y - _dragStart.Y)
            If _view.Grid.SnapToGrid AndAlso _dragNode IsNot Nothing Then
                Dim target As PointF = Snapped(New PointF(_dragNode.Bounds.X + d.X, _dragNode.Bounds.Y + d.Y))
                d = New PointF(target.X - _dragNode.Bounds.X, target.Y - _dragNode.Bounds.Y)
            End If
            Return d
        End Function

        Private Function ResizedBounds() As RectangleF
            Dim r As RectangleF = Geometry.Resize(_dragNode.Bounds, _dragHandle, New PointF(_dragCurrent.X - _dragStart.X, _dragCurrent.Y - _dragStart.Y))
            If _view.Grid.SnapToGrid Then
                Dim h As Integer = _dragHandle
                Dim l As Single = r.Left, t As Single = r.Top, rt As Single = r.Right, b As Single = r.Bottom
                Dim sp As Single = _view.Grid.Spacing
                If h = 0 OrElse h = 6 OrElse h = 7 Then l = Geometry.Snap(l, sp)
                If h = 2 OrElse h = 3 OrElse h = 4 Then rt = Geometry.Snap(rt, sp)
                If h = 0 OrElse h = 1 OrElse h = 2 Then t = Geometry.Snap(t, sp)
                If h = 4 OrElse h = 5 OrElse h = 6 Then b = Geometry.Snap(b, sp)
                r = Geometry.FromPoints(New PointF(l, t), New PointF(rt, b))
            End If
            Return New RectangleF(r.X, r.Y, Math.Max(1, r.Width), Math.Max(1, r.Height))
        End Function

        Private Sub FinishDrag(ByVal moved As Boolean)
            Dim r As RectangleF = Geometry.FromPoints(_dragStart, _dragCurrent)
            If TypeOf _tool Is TextTool Then
                If Not moved OrElse r.Width < 8 OrElse r.Height < 8 Then r = New RectangleF(_dragStart.X, _dragStart.Y, 120, 24)
                BeginTextEdit(Nothing, r)
                Return
            End If
            If Not moved Then
                Invalidate()
                Return
            End If
            Dim node As Node
            Select Case _tool.Name
                Case "LineTool"
                    node = New Line(_dragStart, _dragCurrent)
                Case "RectangleTool"
                    node = New Rectangle(r)
                Case "RoundRectTool"
                    node = New RoundRect(r)
                Case "EllipseTool"
                    node = New Ellipse(r)
                Case "ArcTool"
                    node = New Arc(r)
                Case Else
                    Return
            End Select
            InsertAndSelect(New Node() {node})
            EndTool(True)
        End Sub

        Private Sub FinishPoints(ByVal st As ShapeTool)
            ' The double-click's second press added the last point a second time.
            While _points.Count >= 2 AndAlso Near(DirectCast(_points(_points.Count - 1), PointF), DirectCast(_points(_points.Count - 2), PointF))
                _points.RemoveAt(_points.Count - 1)
            End While
            Dim pts As PointF() = DirectCast(_points.ToArray(GetType(PointF)), PointF())
            Dim node As Node = Nothing
            Select Case st.Name
                Case "PolyLineTool"
                    If pts.Length >= 2 Then node = New PolyLine(pts)
                Case "CurveTool"
                    If pts.Length >= 2 Then node = New Curve(pts)
                Case "PolygonTool"
                    If pts.Length >= 3 Then node = New Polygon(pts)
            End Select
            If node IsNot Nothing Then InsertAndSelect(New Node() {node})
            EndTool(node IsNot Nothing)
        End Sub

        Private Function Near(ByVal a As PointF, ByVal b As PointF) As Boolean
            Dim tol As Single = 3 / _view.ScaleX
            Return Math.Abs(a.X - b.X) <= tol AndAlso Math.Abs(a.Y - b.Y) <= tol
        End Function

        Private Sub InsertAndSelect(ByVal nodes As IList)
            _controller.ExecuteCommand(New ActionCmd(Sub(d)
                                                         For Each n As Node In nodes
                                                             d.Model.Nodes.Add(n)
                                                         Next
                                                     End Sub))
            SelectOnly(nodes)
        End Sub

#End Region

#Region " In-place text editing "

        ''' <summary>Opens a text box over an existing text node, or over a new box drawn by the TextTool.</summary>
        Private Sub BeginTextEdit(ByVal node As TextNode, ByVal r As RectangleF)
            CommitTextEdit()
            _editNode = node
            _editRect = r
            Dim d As RectangleF = _view.ModelToDevice(r)
            Dim ed As New TextBox
            ed.Multiline = True
            ed.AcceptsReturn = True
            ed.BorderStyle = BorderStyle.FixedSingle
            Dim fontSource As TextFontStyle = If(node IsNot Nothing, node.FontStyle, New TextNode().FontStyle)
            Using f As Font = fontSource.CreateFont()
                ed.Font = New Font(f.FontFamily, Math.Max(6, f.Size * _view.ScaleY), f.Style, GraphicsUnit.Pixel)
            End Using
            ed.Bounds = New System.Drawing.Rectangle(CInt(d.X), CInt(d.Y), Math.Max(60, CInt(d.Width)), Math.Max(CInt(ed.Font.Height * 1.6), CInt(d.Height)))
            If node IsNot Nothing Then ed.Text = node.Text
            AddHandler ed.LostFocus, AddressOf EditorLostFocus
            AddHandler ed.KeyDown, AddressOf EditorKeyDown
            _editor = ed
            Controls.Add(ed)
            ed.BringToFront()
            ed.Focus()
            ed.SelectAll()
        End Sub

        Private Sub EditorLostFocus(ByVal sender As Object, ByVal e As EventArgs)
            CommitTextEdit()
        End Sub

        Private Sub EditorKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Escape Then
                e.Handled = True
                CommitTextEdit()
            End If
        End Sub

        Private Sub CommitTextEdit()
            Dim ed As TextBox = _editor
            If ed Is Nothing Then Return
            _editor = Nothing
            RemoveHandler ed.LostFocus, AddressOf EditorLostFocus
            RemoveHandler ed.KeyDown, AddressOf EditorKeyDown
            Dim text As String = ed.Text
            ' The keyboard comes back to the diagram (Esc), unless it has gone elsewhere already.
            If ed.Focused Then Focus()
            Controls.Remove(ed)
            If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf ed.Dispose)) Else ed.Dispose()
            If _editNode IsNot Nothing Then
                Dim node As TextNode = _editNode
                _editNode = Nothing
                If text <> node.Text Then
                    Dim cmd As New SetPropertyCmd
                    cmd.Nodes.Add(node)
                    cmd.PropertyName = "Text"
                    cmd.PropertyValue = text
                    _controller.ExecuteCommand(cmd)
                End If
                Return
            End If
            If TypeOf _tool Is TextTool Then
                Dim made As Boolean = text.Trim().Length > 0
                If made Then
                    Dim node As New TextNode
                    node.Bounds = _editRect
                    node.Text = text
                    InsertAndSelect(New Node() {node})
                End If
                EndTool(made)
            End If
        End Sub

#End Region

#Region " Editing the selection "

        Private Sub RunOnSelection(ByVal minimum As Integer, ByVal action As Action(Of ArrayList))
            Dim nodes As ArrayList = SelectedNodes()
            If nodes.Count < minimum Then Return
            _controller.ExecuteCommand(New ActionCmd(Sub(d) action(nodes)))
            Invalidate()
        End Sub

        Private Sub OffsetSelection(ByVal dx As Single, ByVal dy As Single)
            ' Arrow keys typed into the in-place text box move its caret, not the nodes.
            If _editor IsNot Nothing Then Return
            RunOnSelection(1, Sub(nodes)
                                  For Each n As Node In nodes
                                      n.Location = New PointF(n.Location.X + dx, n.Location.Y + dy)
                                  Next
                              End Sub)
        End Sub

        ''' <summary>0 to back, 1 backward, 2 forward, 3 to front.</summary>
        Friend Sub Reorder(ByVal how As Integer)
            RunOnSelection(1, Sub(nodes)
                                  Dim all As NodeCollection = _model.Nodes
                                  Dim ordered As New ArrayList
                                  For Each n As INode In all
                                      If nodes.Contains(n) Then ordered.Add(n)
                                  Next
                                  Select Case how
                                      Case 0
                                          For i As Integer = 0 To ordered.Count - 1
                                              all.Remove(DirectCast(ordered(i), INode))
                                              all.Insert(i, DirectCast(ordered(i), INode))
                                          Next
                                      Case 3
                                          For Each n As INode In ordered
                                              all.Remove(n)
                                              all.Add(n)
                                          Next
                                      Case 1
                                          For Each n As INode In ordered
                                              Dim i As Integer = all.IndexOf(n)
                                              If i > 0 AndAlso Not nodes.Contains(all(i - 1)) Then
                                                  all.Remove(n)
                                                  all.Insert(i - 1, n)
                                              End If
                                          Next
                                      Case 2
                                          For k As Integer = ordered.Count - 1 To 0 Step -1
                                              Dim n As INode = DirectCast(ordered(k), INode)
                                              Dim i As Integer = all.IndexOf(n)
                                              If i < all.Count - 1 AndAlso Not nodes.Contains(all(i + 1)) Then
                                                  all.Remove(n)
                                                  all.Insert(i + 1, n)
                                              End If
                                          Next
                                  End Select
                              End Sub)
        End Sub

        Friend Sub MakeSame(ByVal width As Boolean, ByVal height As Boolean)
            RunOnSelection(2, Sub(nodes)
                                  Dim first As Node = DirectCast(nodes(0), Node)
                                  For Each n As Node In nodes
                                      If width Then n.Width = first.Width
                                      If height Then n.Height = first.Height
                                  Next
                              End Sub)
        End Sub

        ''' <summary>Lines the selection up with the first node selected.</summary>
        Private Sub Align(ByVal how As String)
            RunOnSelection(2, Sub(nodes)
                                  Dim f As RectangleF = DirectCast(nodes(0), Node).Bounds
                                  For Each n As Node In nodes
                                      Dim b As RectangleF = n.Bounds
                                      Select Case how
                                          Case "Left" : b.X = f.Left
                                          Case "Center" : b.X = f.X + f.Width / 2 - b.Width / 2
                                          Case "Right" : b.X = f.Right - b.Width
                                          Case "Top" : b.Y = f.Top
                                          Case "Middle" : b.Y = f.Y + f.Height / 2 - b.Height / 2
                                          Case "Bottom" : b.Y = f.Bottom - b.Height
                                      End Select
                                      n.Bounds = b
                                  Next
                              End Sub)
        End Sub

        Public Sub AlignLeft()
            Align("Left")
        End Sub

        Public Sub AlignCenter()
            Align("Center")
        End Sub

        Public Sub AlignRight()
            Align("Right")
        End Sub

        Public Sub AlignTop()
            Align("Top")
        End Sub

        Public Sub AlignMiddle()
            Align("Middle")
        End Sub

        Public Sub AlignBottom()
            Align("Bottom")
        End Sub

        Public Sub FlipHorizontal()
            RunOnSelection(1, Sub(nodes)
                                  For Each n As Node In nodes
                                      n.Flip(True)
                                  Next
                              End Sub)
        End Sub

        Public Sub FlipVertical()
            RunOnSelection(1, Sub(nodes)
                                  For Each n As Node In nodes
                                      n.Flip(False)
                                  Next
                              End Sub)
        End Sub

        ''' <summary>Turns each selected node about its centre by degrees (clockwise, in quarter turns).</summary>
        Public Sub Rotate(ByVal degrees As Single)
            ' This stub turns only by whole quarter turns, rounding with .NET's default
            ' round-half-to-even: 45 degrees gives 0.5, which rounds to 0, so nothing turns; 135
            ' gives 1.5, which rounds to 2, a half turn. Syncfusion's Diagram rotates nodes by the
            ' angle given.
            Dim quarters As Integer = CInt(Math.Round(degrees / 90.0))
            RunOnSelection(1, Sub(nodes)
                                  For Each n As Node In nodes
                                      n.Rotate(quarters)
                                  Next
                              End Sub)
        End Sub

        Public Sub NudgeUp()
            OffsetSelection(0, -1)
        End Sub

        Public Sub NudgeDown()
            OffsetSelection(0, 1)
        End Sub

        Public Sub NudgeLeft()
            OffsetSelection(-1, 0)
        End Sub

        Public Sub NudgeRight()
            OffsetSelection(1, 0)
        End Sub

        Public Sub UndoCommand()
            CommitTextEdit()
            _controller.Undo()
        End Sub

        Public Sub RedoCommand()
            CommitTextEdit()
            _controller.Redo()
        End Sub

        Public Sub Copy()
            Dim copies As New ArrayList
            For Each n As INode In _model.Nodes
                If _selection.Contains(n) Then copies.Add(DirectCast(n, Node).Clone())
            Next
            If copies.Count = 0 Then Return
            NodeClipboard.SetNodes(copies)
            _pasteCount = 0
        End Sub

        Public Sub Cut()
            Copy()
            Delete()
        End Sub

        ''' <summary>Inserts copies of the clipboard, each paste a little lower and to the right, and selects them.</summary>
        Public Sub Paste()
            If NodeClipboard.Count = 0 Then Return
            _pasteCount += 1
            Dim nodes As ArrayList = NodeClipboard.GetCopies()
            For Each n As Node In nodes
                n.Location = New PointF(n.Location.X + 10 * _pasteCount, n.Location.Y + 10 * _pasteCount)
            Next
            InsertAndSelect(nodes)
        End Sub

        Public Sub Delete()
            If _editor IsNot Nothing Then Return
            RunOnSelection(1, Sub(nodes)
                                  For Each n As INode In nodes
                                      _model.Nodes.Remove(n)
                                  Next
                              End Sub)
        End Sub

        Public Sub SelectAll()
            SelectOnly(_model.Nodes)
        End Sub

        ''' <summary>Asks for a picture file and inserts it at the centre of the page (fitted to it) as a BitmapNode or MetafileNode.</summary>
        Public Sub InsertImage()
            Dim fileName As String
            Using dlg As New OpenFileDialog
                dlg.Filter = "Pictures (*.bmp;*.jpg;*.gif;*.png;*.emf;*.wmf)|*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.emf;*.wmf"
                dlg.CheckFileExists = True
                If dlg.ShowDialog(Me) <> DialogResult.OK OrElse dlg.FileName = "" Then Return
                fileName = dlg.FileName
            End Using
            Dim node As Node
            Try
                Select Case Path.GetExtension(fileName).ToLowerInvariant()
                    Case ".emf", ".wmf"
                        node = New MetafileNode(fileName)
                    Case Else
                        node = New BitmapNode(fileName)
                End Select
            Catch ex As Exception
                MessageBox.Show("The picture could not be loaded: " & ex.Message, "Insert Picture", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try
            Dim fit As Single = Math.Min(1.0F, Math.Min((_model.Width - 2) / node.Width, (_model.Height - 2) / node.Height))
            Dim w As Single = node.Width * fit, h As Single = node.Height * fit
            node.Bounds = New RectangleF(_model.Width / 2 - w / 2, _model.Height / 2 - h / 2, w, h)
            InsertAndSelect(New Node() {node})
        End Sub

#End Region

#Region " Drag and drop "

        Protected Overrides Sub OnDragEnter(ByVal drgevent As DragEventArgs)
            If drgevent.Data.GetDataPresent(GetType(DragDropData)) Then drgevent.Effect = DragDropEffects.Copy
            MyBase.OnDragEnter(drgevent)
        End Sub

        Protected Overrides Sub OnDragOver(ByVal drgevent As DragEventArgs)
            If drgevent.Data.GetDataPresent(GetType(DragDropData)) Then drgevent.Effect = DragDropEffects.Copy
            MyBase.OnDragOver(drgevent)
        End Sub

        ''' <summary>Copies of dropped DragDropData nodes go in centred on the drop point and become the selection, before DragDrop is raised.</summary>
        Protected Overrides Sub OnDragDrop(ByVal drgevent As DragEventArgs)
            If drgevent.Data.GetDataPresent(GetType(DragDropData)) Then
                Dim data As DragDropData = DirectCast(drgevent.Data.GetData(GetType(DragDropData)), DragDropData)
                Dim copies As New ArrayList
                For Each n As Node In data.Nodes
                    copies.Add(n.Clone())
                Next
                If copies.Count > 0 Then
                    Dim client As Point = PointToClient(New Point(drgevent.X, drgevent.Y))
                    Dim p As PointF = _view.DeviceToModel(New PointF(client.X, client.Y))
                    Dim u As RectangleF = UnionBounds(copies)
                    For Each n As Node In copies
                        n.Location = New PointF(n.Location.X + p.X - (u.X + u.Width / 2), n.Location.Y + p.Y - (u.Y + u.Height / 2))
                    Next
                    InsertAndSelect(copies)
                End If
            End If
            MyBase.OnDragDrop(drgevent)
        End Sub

#End Region

#Region " Files "

        ''' <summary>Writes the whole model (nodes, styles, background and the model's own properties).</summary>
        Public Sub SaveBinary(ByVal fileName As String)
            Using fs As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                Dim f As New BinaryFormatter
                f.Serialize(fs, _model)
            End Using
        End Sub

        ''' <summary>Reads a model written by SaveBinary and shows it; the history starts afresh.</summary>
        Public Sub LoadBinary(ByVal fileName As String)
            Dim loaded As Model
            Using fs As New FileStream(fileName, FileMode.Open, FileAccess.Read)
                Dim f As New BinaryFormatter
                loaded = DirectCast(f.Deserialize(fs), Model)
            End Using
            loaded.Modified = False
            Model = loaded
        End Sub

#End Region

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso _model IsNot Nothing Then _model.Owner = Nothing
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
