Imports System.Drawing
Imports System.Linq
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports BusinessCardVersion3
Imports Syncfusion.Windows.Forms.Diagram

Public Class TemplatesAndDrawingTests

    ''' <summary>Sends a left-button mouse event (OnMouseDown, OnMouseMove, OnMouseUp, OnMouseDoubleClick) to the diagram at a card point (100 %).</summary>
    Friend Shared Sub Mouse(ByVal diagram As BusinessCardDiagramClass, ByVal handler As String, ByVal x As Single, ByVal y As Single)
        ' Card coordinates are converted to device pixels through the view, so the same card
        ' points work at any scroll or zoom. CInt rounds to the nearest pixel, and the handler is
        ' invoked by reflection because it is protected.
        Dim p As PointF = diagram.View.ViewToDeviceF(New PointF(x, y))
        GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(diagram, {New MouseEventArgs(MouseButtons.Left, 1, CInt(p.X), CInt(p.Y), 0)})
    End Sub

    ''' <summary>
    ''' Location plus size in model units, for comparing with the expected rectangles.
    ''' </summary>
    Private Shared Function Box(ByVal node As Node) As RectangleF
        Return New RectangleF(node.Location, New SizeF(node.Width, node.Height))
    End Function

    <Fact>
    Public Sub EachDrawingToolMakesItsShapeFromTheDiagramsMouseHandling()
        Using form As New Form With {.Size = New Size(900, 600)}
            Dim designer As New BusinessCardDesigner With {.Dock = DockStyle.Fill}
            form.Controls.Add(designer)
            form.Show()
            ' The page layout is set before CreateNewBusinessCard so the new card is built on it.
            designer.CurrentPageLayout = designer.PredefinedPageLayouts.GetPageLayoutByManufacturerNameAndSKU("Avery", "8371")
            designer.CreateNewBusinessCard()
            Dim diagram As BusinessCardDiagramClass = DirectCast(designer.Controls.Find("businessCardDiagram", True)(0), BusinessCardDiagramClass)
            Dim nodes As NodeCollection = diagram.Model.Nodes

            ' Drag tools: press, move, release (on the 12-pixel grid the card snaps to).
            For Each tool In {("LineTool", GetType(Line)), ("RectangleTool", GetType(Syncfusion.Windows.Forms.Diagram.Rectangle)),
                              ("RoundRectTool", GetType(RoundRect)), ("EllipseTool", GetType(Ellipse)), ("ArcTool", GetType(Arc))}
                ' Dragging from (24,24) to (96,72) should yield a 72 × 48 box at (24,24). All
                ' values are multiples of 12, so grid snapping leaves them unchanged. The new
                ' shape is the last node and becomes the selection.
                designer.ActivateTool(tool.Item1)
                Mouse(diagram, "OnMouseDown", 24, 24)
                Mouse(diagram, "OnMouseMove", 96, 72)
                Mouse(diagram, "OnMouseUp", 96, 72)
                Dim made As Node = DirectCast(nodes(nodes.Count - 1), Node)
                Assert.IsType(tool.Item2, made)
                Assert.Equal(New RectangleF(24, 24, 72, 48), Box(made))
                Assert.Same(made, diagram.SelectionList(0))
            Next

            ' Click tools: a point per click, ended by a double-click on the last one.
            For Each tool In {("PolyLineTool", GetType(PolyLine)), ("CurveTool", GetType(Curve)), ("PolygonTool", GetType(Polygon))}
                designer.ActivateTool(tool.Item1)
                ' The points span x 24 to 120 and y 96 to 144, giving a 96 × 48 bounding box. The
                ' last point is clicked twice and then double-clicked to end the shape.
                For Each p As PointF In {New PointF(24, 96), New PointF(72, 144), New PointF(120, 96), New PointF(120, 96)}
                    Mouse(diagram, "OnMouseDown", p.X, p.Y)
                    Mouse(diagram, "OnMouseUp", p.X, p.Y)
                Next
                Mouse(diagram, "OnMouseDoubleClick", 120, 96)
                Assert.IsType(tool.Item2, nodes(nodes.Count - 1))
                Assert.Equal(New RectangleF(24, 96, 96, 48), Box(DirectCast(nodes(nodes.Count - 1), Node)))
            Next
            ' Five drag shapes plus three click shapes make eight nodes.
            Assert.Equal(8, nodes.Count)

            ' The tools end after one shape: a further drag only selects.
            Mouse(diagram, "OnMouseDown", 240, 24)
            Mouse(diagram, "OnMouseMove", 300, 60)
            Mouse(diagram, "OnMouseUp", 300, 60)
            Assert.Equal(8, nodes.Count)

            ' Text: a box is drawn, typed into in place, and kept when the mouse goes elsewhere.
            designer.ActivateTool("TextTool")
            ' The box from (144,120) to (264,144) is 120 × 24. Its in-place editor is the only
            ' TextBox on the diagram. A click elsewhere commits the text and removes the editor.
            Mouse(diagram, "OnMouseDown", 144, 120)
            Mouse(diagram, "OnMouseMove", 264, 144)
            Mouse(diagram, "OnMouseUp", 264, 144)
            diagram.Controls.OfType(Of TextBox)().Single().Text = "Jane Doe"
            Mouse(diagram, "OnMouseDown", 300, 180)
            Mouse(diagram, "OnMouseUp", 300, 180)
            Dim text As TextNode = DirectCast(nodes(nodes.Count - 1), TextNode)
            Assert.Equal("Jane Doe", text.Text)
            Assert.Equal(New RectangleF(144, 120, 120, 24), Box(text))
            Assert.Empty(diagram.Controls.OfType(Of TextBox)())
        End Using
    End Sub

    ''' <summary>
    ''' Runs the main window as MainModule does, on a thread of its own: the evaluation notice is
    ''' closed and the wizard answered with the shipped template Simple/Plain.abct; check runs once
    ''' the window shows, then the window closes.
    ''' </summary>
    Friend Shared Sub StartFromTemplate(ByVal check As Action(Of MainForm))
        ' A first start asks for the quickstart help page: no viewer opens from the tests unless one is set.
        If Environment.GetEnvironmentVariable("MONO_HELP_VIEWER") Is Nothing Then Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", "true")
        ' Exceptions thrown on the UI thread, including failed asserts inside check, are kept here
        ' and rethrown on the calling thread.
        Dim failure As Exception = Nothing
        Dim ui As New Thread(
            Sub()
                Dim form As New MainForm()
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
                AddHandler timer.Tick,
                    Sub()
                        ' Until some form other than the main window is visible, and while the
                        ' main window is not yet shown, the tick just waits for the next one.
                        Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f IsNot form AndAlso f.Visible)
                        If dialog Is Nothing AndAlso Not form.Visible Then Return
                        Try
                            ' The wizard gets the template selected first; any other dialog falls
                            ' through and is only confirmed with its cmdDone button.
                            If TypeOf dialog Is StartupWizardDialog Then
                                Dim tree As TreeView = DirectCast(dialog.Controls.Find("tvwTemplates", True)(0), TreeView)
                                tree.SelectedNode = tree.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "Simple").Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "Plain.abct")
                            ElseIf dialog Is Nothing Then
                                ' With no dialog left and the main window visible, the timer
                                ' stops, check runs once, and closing the form ends
                                ' Application.Run.
                                timer.Stop()
                                check(form)
                                form.Close()
                                Return
                            End If
                            DirectCast(dialog.Controls.Find("cmdDone", True)(0), Button).PerformClick()
                        Catch ex As Exception
                            failure = ex
                            timer.Stop()
                            ' On any failure every open window is closed so the thread exits and
                            ' Join returns.
                            If dialog IsNot Nothing Then dialog.Close()
                            form.Close()
                        End Try
                    End Sub
                timer.Start()
                Application.Run(form)
                timer.Dispose()
            End Sub)
        ' Windows Forms needs STA. The background flag and the 60-second Join keep a stuck window
        ' from hanging the run.
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        Assert.True(ui.Join(60000), "the main window did not close")
        If failure IsNot Nothing Then Throw New Exception("start from the template failed", failure)
    End Sub

    <Fact>
    Public Sub TheWizardsTemplateOpensAsAnUntitledStartingCard()
        StartFromTemplate(
            Sub(form)
                Dim designer As BusinessCardDesigner = DirectCast(form.Controls.Find("BusinessCardDesigner", True)(0), BusinessCardDesigner)
                Dim nodes As NodeCollection = DirectCast(designer.Controls.Find("businessCardDiagram", True)(0), BusinessCardDiagramClass).Model.Nodes
                ' The template's nodes load in its stored order, and the second one is the name
                ' text.
                Assert.Equal({"Rectangle", "TextNode", "Polygon"}, nodes.Cast(Of Object)().Select(Function(n) n.GetType().Name).ToArray())
                Assert.Equal("Your Name", DirectCast(nodes(1), TextNode).Text)
                Assert.Equal("8371", designer.CurrentPageLayout.ProductSKU)
                ' Opening a template leaves the card untitled and unmodified; the window title and
                ' IsCardModified both reflect that.
                Assert.Equal("BRITEREX Business Card Creator - (Untitled)", form.Text)
                Assert.False(designer.IsCardModified())
            End Sub)
    End Sub

End Class
