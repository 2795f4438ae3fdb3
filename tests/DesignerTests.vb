Imports System.Drawing
Imports System.Linq
Imports System.Windows.Forms
Imports BusinessCardVersion3
Imports Syncfusion.Windows.Forms.Diagram
Imports Infragistics.Win.UltraWinTabControl

''' <summary>
''' Builds a designer in a real, shown form and works it through its public methods, the diagram's
''' controller and the properties panel, whose controls are found by name.
''' </summary>
Public Class DesignerTests

    ''' <summary>A shown designer on Avery 8371 (3.5 x 2 in) with a new blank card.</summary>
    Private Shared Function NewDesigner(ByVal form As Form) As BusinessCardDesigner
        ' The form is shown before the layout and card are set, so each test starts with a
        ' visible, blank card of the chosen layout.
        Dim designer As New BusinessCardDesigner()
        form.Controls.Add(designer)
        form.Show()
        designer.CurrentPageLayout = designer.PredefinedPageLayouts.GetPageLayoutByManufacturerNameAndSKU("Avery", "8371")
        designer.CreateNewBusinessCard()
        Return designer
    End Function

    Private Shared Function DiagramOf(ByVal designer As BusinessCardDesigner) As BusinessCardDiagramClass
        ' The search by control name is recursive; index 0 throws if no such control exists.
        Return DirectCast(designer.Controls.Find("businessCardDiagram", True)(0), BusinessCardDiagramClass)
    End Function

    Private Shared Function AddRectangle(ByVal designer As BusinessCardDesigner, ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single) As Syncfusion.Windows.Forms.Diagram.Rectangle
        Return AddNode(designer, New Syncfusion.Windows.Forms.Diagram.Rectangle(x, y, w, h))
    End Function

    Private Shared Function AddNode(Of T As INode)(ByVal designer As BusinessCardDesigner, ByVal node As T) As T
        ' The node is inserted through a command executed by the diagram's controller, and the
        ' same object is returned so the test can inspect it later.
        Dim cmd As New InsertNodesCmd()
        cmd.Nodes.Add(node)
        DiagramOf(designer).Controller.ExecuteCommand(cmd)
        Return node
    End Function

    Private Shared Sub SelectOnly(ByVal designer As BusinessCardDesigner, ByVal ParamArray nodes() As INode)
        Dim selection As NodeCollection = DiagramOf(designer).SelectionList
        ' The tests rely on clearing and refilling this list to raise the designer's
        ' SelectionChanged, which is what feeds the properties panel.
        selection.Clear()
        For Each n As INode In nodes
            selection.Add(n)
        Next
    End Sub

    Friend Shared Function NonWhitePixels(ByVal bmp As Bitmap) As Integer
        Dim count As Integer = 0
        ' Only every second column and row is sampled, so the count covers about a quarter of the
        ' pixels; callers' bounds are compared against this sampled count.
        For x As Integer = 0 To bmp.Width - 1 Step 2
            For y As Integer = 0 To bmp.Height - 1 Step 2
                If bmp.GetPixel(x, y).ToArgb() <> Color.White.ToArgb() Then count += 1
            Next
        Next
        Return count
    End Function

    <Fact>
    Public Sub ASavedCardReopensWithItsNodesStylesLayoutAndBackground()
        Dim file As String = Path.Combine(Path.GetTempPath(), "designer-test.abc")
        Using form As New Form()
            Dim designer As BusinessCardDesigner = NewDesigner(form)
            ' A layout measured in millimetres replaces the default one before the card is made,
            ' so the file must record both the layout and its unit.
            designer.CurrentPageLayout = designer.PredefinedPageLayouts.GetPageLayoutByManufacturerNameAndSKU("Sigel", "DP839")
            designer.CreateNewBusinessCard()
            Dim rect As Syncfusion.Windows.Forms.Diagram.Rectangle = AddRectangle(designer, 10, 20, 60, 30)
            rect.FillStyle.Color = Color.Red
            rect.LineStyle.LineWidth = 3
            designer.InsertTextNodeAtCenter(New Infragistics.Win.UltraWinTree.UltraTreeNode("", "Jane Doe"))
            Using background As New Bitmap(40, 20)
                Graphics.FromImage(background).Clear(Color.Blue)
                ' The bitmap is disposed right after this, so the designer must keep an image of
                ' its own for the later asserts to pass.
                designer.SetBackgroundImage(background)
            End Using
            ' The edits set the modified flag, and saving clears it.
            Assert.True(designer.IsCardModified())
            designer.SaveBusinessCardToFile(file)
            Assert.False(designer.IsCardModified())

            ' Another card on another layout, then the saved one again.
            designer.CurrentPageLayout = designer.PredefinedPageLayouts.GetPageLayoutByManufacturerNameAndSKU("Avery", "8371")
            designer.CreateNewBusinessCard()
            ' A new card starts with no background, so the blue one read after opening can only
            ' come from the file.
            Assert.Null(designer.BusinessCardBackground())
            designer.OpenBusinessCardFromFile(file)

            Assert.Equal("DP839", designer.CurrentPageLayout.ProductSKU)
            Assert.Equal(PageLayout.MeasurementUnitValue.Millimeter, designer.CurrentPageLayout.MeasurementUnit)
            Dim nodes As NodeCollection = DiagramOf(designer).Model.Nodes
            ' The nodes come back in insertion order: the rectangle first, then the text node.
            Assert.Equal(2, nodes.Count)
            Dim savedRect As Syncfusion.Windows.Forms.Diagram.Rectangle = DirectCast(nodes(0), Syncfusion.Windows.Forms.Diagram.Rectangle)
            Assert.Equal(Color.Red.ToArgb(), savedRect.FillStyle.Color.ToArgb())
            Assert.Equal(3.0F, savedRect.LineStyle.LineWidth)
            Assert.Equal(New PointF(10, 20), savedRect.Location)
            Dim savedText As TextNode = DirectCast(nodes(1), TextNode)
            Assert.Equal("Jane Doe", savedText.Text)
            ' The inserted text node gets Arial by default, and the family survives the round
            ' trip.
            Assert.Equal("Arial", savedText.FontStyle.Family)
            Dim reopened As Bitmap = DirectCast(designer.BusinessCardBackground(), Bitmap)
            ' Only the centre pixel is checked, because the background is stretched to the card's
            ' size.
            Assert.Equal(Color.Blue.ToArgb(), reopened.GetPixel(reopened.Width \ 2, reopened.Height \ 2).ToArgb())
            Assert.False(designer.IsCardModified())
        End Using
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub TheChosenBackgroundBecomesTheCardsAndClearingRemovesIt()
        Using form As New Form()
            Dim designer As BusinessCardDesigner = NewDesigner(form)
            Using background As New Bitmap(10, 10)
                Graphics.FromImage(background).Clear(Color.Green)
                designer.SetBackgroundImage(background)
            End Using
            Dim model As Model = DiagramOf(designer).Model
            Dim chosen As Image = designer.BusinessCardBackground()
            ' The chosen picture is stretched to the model's size: the 10 x 10 bitmap becomes the
            ' card's width and height in model pixels.
            Assert.Equal(New Size(CInt(model.Width), CInt(model.Height)), chosen.Size)
            Using card As Bitmap = designer.CardAsBitmap(96, False)
                ' A pixel a quarter of the way in from the corner shows the green background on
                ' the 96 dpi render.
                Assert.Equal(Color.Green.ToArgb(), card.GetPixel(card.Width \ 4, card.Height \ 4).ToArgb())
            End Using

            ' The Card panel's Clear button, as the main window passes it on.
            Dim properties As New PropertiesControl()
            form.Controls.Add(properties)
            ' The panel only raises CardPropertyChanged; the test passes it on to
            ' SetBackgroundImage as the main window does, so the Clear button leaves the card with
            ' no background.
            AddHandler properties.CardPropertyChanged, Sub(s, e) designer.SetBackgroundImage(e.CardProperties.BackgroundImage)
            DirectCast(properties.Controls.Find("cmdClearCardBackground", True)(0), Button).PerformClick()
            Assert.Null(designer.BusinessCardBackground())
            Using card As Bitmap = designer.CardAsBitmap(96, False)
                ' With no background, the card paints white near its corner.
                Assert.Equal(Color.White.ToArgb(), card.GetPixel(3, 3).ToArgb())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub CardAsBitmapHasTheLayoutsSizeAtTheDpiAndCarriesTheWatermark()
        Using form As New Form()
            Dim designer As BusinessCardDesigner = NewDesigner(form)
            Using card As Bitmap = designer.CardAsBitmap(300, False)
                ' At 300 dpi the 3.5 x 2 in layout gives 1050 x 600 pixels.
                Assert.Equal(New Size(1050, 600), card.Size)
                Assert.Equal(300.0F, card.HorizontalResolution)
                ' An empty white card: whatever is not white is the watermark.
                Assert.InRange(NonWhitePixels(card), card.Width * card.Height \ 400, card.Width * card.Height \ 8)
            End Using
            Using preview As Bitmap = designer.CardAsBitmap(96, True)
                ' At 96 dpi the same card is 336 x 192, and passing True still leaves some
                ' non-white pixels.
                Assert.Equal(New Size(336, 192), preview.Size)
                Assert.NotEqual(0, NonWhitePixels(preview))
            End Using

            ' A text node sized to its words keeps them all at print resolution.
            designer.InsertTextNodeAtCenter(New Infragistics.Win.UltraWinTree.UltraTreeNode("", "Jane Doe, Designer"))
            Dim text As TextNode = DirectCast(DiagramOf(designer).Model.Nodes(0), TextNode)
            Using card As Bitmap = designer.CardAsBitmap(300, False)
                ' Model coordinates are 96 per inch, so multiplying by 300/96 gives print rows; a
                ' node at y 96 starts at row 300.
                Dim top As Integer = CInt(text.Location.Y * 300 / 96)
                Dim inked = (From x In Enumerable.Range(0, card.Width) From y In Enumerable.Range(top, CInt(text.Height * 300 / 96))
                             Where card.GetPixel(x, y).R < 100 Select x).ToArray()
                ' The inked span must be 80 to 100 percent of the node's scaled width, so the
                ' words neither spill out nor shrink; for a node 150 wide that is 375 to 468.75
                ' pixels.
                Assert.InRange(inked.Max() - inked.Min(), text.Width * 300 / 96 * 0.8, text.Width * 300 / 96)
            End Using

            designer.CurrentPageLayout = designer.PredefinedPageLayouts.GetPageLayoutByManufacturerNameAndSKU("Sigel", "DP839")
            Dim layout As PageLayout = designer.CurrentPageLayout
            Using card As Bitmap = designer.CardAsBitmap(600, False)
                ' A millimetre layout is converted at 25.4 mm per inch and rounded; a card 85 mm
                ' wide would be 2008 pixels at 600 dpi.
                Assert.Equal(CInt(Math.Round(layout.CardWidth / 25.4F * 600)), card.Width)
                Assert.Equal(CInt(Math.Round(layout.CardHeight / 25.4F * 600)), card.Height)
            End Using
        End Using
    End Sub

    ''' <summary>Text put in a panel's box, then Enter pressed in it or the box left.</summary>
    Private Shared Sub TypeInto(ByVal box As Control, ByVal text As String, ByVal pressEnter As Boolean)
        ' The panel commits a box on Enter or when the box is left, so after Text is set, the
        ' protected handler is invoked by reflection to raise that event without real focus or
        ' keys.
        box.Text = text
        If pressEnter Then
            ' ChrW(13) is the carriage return that Enter produces as a key press.
            GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {New KeyPressEventArgs(ChrW(13))})
        Else
            GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
        End If
    End Sub

    <Fact>
    Public Sub APanelsStyleChangeReachesTheSelectedNodesAndIsUndone()
        Using form As New Form()
            Dim designer As BusinessCardDesigner = NewDesigner(form)
            Dim properties As New PropertiesControl()
            form.Controls.Add(properties)
            ' The panel and the designer are wired by hand in both directions: a selection fills
            ' the panel, and the panel's edits go back to the designer.
            AddHandler designer.SelectionChanged, Sub(s, e) properties.ShowPropertiesOnNodeSelect(e)
            AddHandler properties.NodePropertyChanged, Sub(s, e) designer.ChangeNodeProperty(e)

            Dim first = AddRectangle(designer, 10, 10, 40, 20)
            Dim second = AddRectangle(designer, 80, 40, 30, 30)
            SelectOnly(designer, first, second)
            Dim thickness As NumericUpDown = DirectCast(properties.Controls.Find("nudOutlineThickness", True)(0), NumericUpDown)
            ' Setting Value raises the change at once, and the new width reaches both selected
            ' rectangles.
            thickness.Value = 6

            Assert.Equal(6.0F, first.LineStyle.LineWidth)
            Assert.Equal(6.0F, second.LineStyle.LineWidth)
            Assert.True(designer.CanUndo())
            ' A single Undo restores both widths to 1, so the change made to several nodes is
            ' undone as one step.
            designer.Undo()
            Assert.Equal(1.0F, first.LineStyle.LineWidth)
            Assert.Equal(1.0F, second.LineStyle.LineWidth)

            ' A number typed into a box reaches the shape; other text leaves it, and the box shows the value kept.
            SelectOnly(designer, first)
            TypeInto(properties.Controls.Find("txtXOffset", True)(0), "9", False)
            Assert.Equal(9.0F, first.ShadowStyle.OffsetX)
            For Each name In {"txtXOffset", "txtYOffset"}
                Dim box As Control = properties.Controls.Find(name, True)(0)
                For Each pressEnter In {False, True}
                    ' Empty text on leaving and non-numeric text on Enter are both rejected, and
                    ' each box reverts to the value the shape keeps.
                    TypeInto(box, If(pressEnter, "six", ""), pressEnter)
                Next
                ' The X box shows the 9 typed earlier; the Y box, never set, shows the shape's
                ' current offset.
                Assert.Equal(If(name = "txtXOffset", "9", first.ShadowStyle.OffsetY.ToString()), box.Text)
            Next
            Assert.Equal(9.0F, first.ShadowStyle.OffsetX)

            Dim text = AddNode(designer, New TextNode("Text"))
            SelectOnly(designer, text)
            Dim size As Single = text.FontStyle.PointSize
            Dim sizeBox As Control = properties.Controls.Find("txtFontSize", True)(0)
            For Each pressEnter In {False, True}
                TypeInto(sizeBox, If(pressEnter, "big", ""), pressEnter)
                ' The font size box reverts in the same way, and the point size stays unchanged.
                Assert.Equal(size.ToString(), sizeBox.Text)
            Next
            Assert.Equal(size, text.FontStyle.PointSize)
        End Using
    End Sub

    <Fact>
    Public Sub MixedSelectionsHideThePanelTabs()
        Using form As New Form()
            Dim designer As BusinessCardDesigner = NewDesigner(form)
            Dim properties As New PropertiesControl()
            form.Controls.Add(properties)
            AddHandler designer.SelectionChanged, Sub(s, e) properties.ShowPropertiesOnNodeSelect(e)
            Dim tabs As UltraTabControl = DirectCast(properties.Controls.Find("tbProperties", True)(0), UltraTabControl)

            Dim rect = AddRectangle(designer, 10, 10, 40, 20)
            Dim ellipse = AddNode(designer, New Syncfusion.Windows.Forms.Diagram.Ellipse(60, 10, 40, 20))
            Dim text = AddNode(designer, New TextNode("Text"))

            ' Two shapes share the Style tab and the Text tab is hidden; a shape mixed with a text
            ' node hides the whole tab control.
            SelectOnly(designer, rect, ellipse)
            Assert.True(tabs.Visible)
            Assert.True(tabs.Tabs("Style").Visible)
            Assert.False(tabs.Tabs("Text").Visible)

            SelectOnly(designer, rect, text)
            Assert.False(tabs.Visible)

            SelectOnly(designer, text)
            Assert.True(tabs.Visible)
            Assert.True(tabs.Tabs("Text").Visible)
            Assert.False(tabs.Tabs("Style").Visible)
        End Using
    End Sub

    <Fact>
    Public Sub AlignAndSameSizeActOnSeveralNodes()
        Using form As New Form()
            Dim designer As BusinessCardDesigner = NewDesigner(form)
            Dim first = AddRectangle(designer, 10, 10, 40, 20)
            Dim second = AddRectangle(designer, 80, 50, 30, 30)
            Dim third = AddRectangle(designer, 150, 90, 20, 10)
            SelectOnly(designer, first, second, third)

            designer.AlignLefts()
            ' Lefts are aligned to 10, the first node's left edge, which is also the smallest one
            ' here.
            Assert.Equal(10.0F, second.Location.X)
            Assert.Equal(10.0F, third.Location.X)
            designer.AlignTops()
            Assert.Equal(10.0F, third.Location.Y)
            ' SameSize gives the others the first node's 40 x 20.
            designer.SameSize()
            Assert.Equal(New SizeF(40, 20), New SizeF(second.Width, second.Height))
            Assert.Equal(New SizeF(40, 20), New SizeF(third.Width, third.Height))

            ' Undo reverts only the last action, SameSize, so the third rectangle is 20 x 10
            ' again.
            designer.Undo()
            Assert.Equal(New SizeF(20, 10), New SizeF(third.Width, third.Height))

            ' One node alone is left as it is.
            SelectOnly(designer, third)
            ' With a single node, AlignBottoms changes nothing; its top stays at the 10 set by the
            ' earlier AlignTops.
            designer.AlignBottoms()
            Assert.Equal(10.0F, third.Location.Y)
        End Using
    End Sub

    <Fact>
    Public Sub ZOrderFlipRotateAndArrowKeysActOnTheSelection()
        Using form As New Form()
            Dim designer As BusinessCardDesigner = NewDesigner(form)
            Dim first = AddRectangle(designer, 10, 10, 40, 20)
            Dim second = AddRectangle(designer, 20, 20, 40, 20)
            ' A red corner like this: ┐ (60 x 20).
            Dim corner = AddNode(designer, New PolyLine(New PointF() {New PointF(100, 60), New PointF(160, 60), New PointF(160, 80)}))
            corner.LineStyle.LineColor = Color.Red
            corner.LineStyle.LineWidth = 3
            Dim nodes As NodeCollection = DiagramOf(designer).Model.Nodes
            SelectOnly(designer, corner)
            ' Sending the corner to the back moves it to index 0 of the model's node list.
            designer.DoSendToBack()
            Assert.Equal(New INode() {corner, first, second}, nodes.Cast(Of INode)().ToArray())
            SelectOnly(designer, first)
            designer.DoBringToFront()
            Assert.Equal(New INode() {corner, second, first}, nodes.Cast(Of INode)().ToArray())

            ' Renders at 96 dpi, where bitmap pixels match model pixels; green below 100 marks the
            ' red line on an otherwise white card.
            Dim red = Function(x As Integer, y As Integer)
                          Using card As Bitmap = designer.CardAsBitmap(96, False)
                              Return card.GetPixel(x, y).G < 100
                          End Using
                      End Function
            SelectOnly(designer, corner)
            ' The flip mirrors the corner within its own box, so the vertical stroke moves from x
            ' 160 to x 100.
            designer.FlipHorizontal()
            Assert.True(red(100, 70) AndAlso Not red(160, 70), "flipped left to right: ┌")
            designer.RotateRight()
            ' The clockwise quarter turn keeps the centre at (130, 70) and turns the 60 x 20 box
            ' into 20 x 60, which puts its corner at (120, 40).
            Assert.Equal(New RectangleF(120, 40, 20, 60), New RectangleF(corner.Location, New SizeF(corner.Width, corner.Height)))
            ' After the turn, the vertical stroke sits at x 140, on the right side.
            Assert.True(red(140, 70) AndAlso Not red(120, 70), "turned clockwise: ┐")

            ' The Right arrow key as the message loop hands it to the focused diagram.
            SelectOnly(designer, second)
            ' &H100 is WM_KEYDOWN, with the Right key in wParam; PreProcessMessage lets the
            ' diagram handle it as the message loop would, moving the node 1 pixel to the right.
            Dim key As Message = Message.Create(DiagramOf(designer).Handle, &H100, New IntPtr(Keys.Right), IntPtr.Zero)
            DiagramOf(designer).PreProcessMessage(key)
            Assert.Equal(New PointF(21, 20), second.Location)
        End Using
    End Sub

    <Fact>
    Public Sub TheDesignerBarsOptionsAreSavedAndANewDesignerStartsWithThem()
        Const APP As String = "BRITEREX Business Card Creator", SECTION As String = "Application Settings"
        ' The clicks below move each option away from its starting value; the second item of each
        ' pair is the value expected to be saved.
        Dim changed = {("rulers", True), ("grid", False), ("highquality", False), ("snaptogrid", False)}
        Try
            Using form As New Form(), later As New Form()
                Dim designer As BusinessCardDesigner = NewDesigner(form)
                Dim bar As Func(Of String, Control) = Function(name) designer.Controls.Find(name, True)(0)
                DirectCast(bar("cmdShowRulers"), Button).PerformClick()
                DirectCast(bar("cmdShowGrid"), Button).PerformClick()
                DirectCast(bar("chkHighQuality"), CheckBox).Checked = False
                DirectCast(bar("chkSnapToGrid"), CheckBox).Checked = False
                ' Reading through a new settings object shows that the values reached storage
                ' while the designer was still open.
                Dim saved As New XMLSettings(True)
                Assert.Equal(changed.Select(Function(c) c.Item2.ToString()), changed.Select(Function(c) CStr(saved.GetSetting(APP, SECTION, c.Item1, ""))))

                ' A second designer on another form must start with the saved options, both in its
                ' view and in its own bar.
                designer = NewDesigner(later)
                Dim view As DiagramView = DiagramOf(designer).View
                Assert.True(view.VerticalRuler.Visible AndAlso view.HorizontalRuler.Visible)
                Assert.False(view.Grid.Visible)
                Assert.Equal(Drawing2D.SmoothingMode.None, DiagramOf(designer).Model.RenderingStyle.SmoothingMode)
                Assert.False(view.Grid.SnapToGrid)
                ' The bar function captured the variable designer, so after the reassignment it
                ' searches the new designer's controls.
                Assert.False(DirectCast(bar("chkHighQuality"), CheckBox).Checked OrElse DirectCast(bar("chkSnapToGrid"), CheckBox).Checked)
            End Using
        Finally
            For Each c In changed
                ' Writing back the opposite of each expected value restores the settings this test
                ' changed, even when an assert fails.
                TheXmlSettings.SaveSetting(APP, SECTION, c.Item1, Not c.Item2)
            Next
        End Try
    End Sub

End Class
