Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Linq
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports BusinessCardVersion3
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinTree
Imports Syncfusion.Windows.Forms.Diagram

''' <summary>
''' The main window as MainModule runs it (Application.Run, on a thread of its own): the notice is
''' closed, the wizard picks Avery 5371, then the test uses the menus and toolbars. Other dialogs
''' (file dialogs, message boxes) are answered from a timer on the window's thread.
''' </summary>
Public Class MainFormTests

    ''' <summary>
    ''' The window caption is this prefix followed by the open card's full path.
    ''' </summary>
    Private Const Title As String = "BRITEREX Business Card Creator - "

    Private Shared Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return DirectCast(parent.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' Gathers every descendant of type T, direct children first and then each child's subtree.
    ''' Dialogs such as file dialogs and message boxes are searched this way because their controls
    ''' are not reached by name.
    ''' </summary>
    Private Shared Function All(Of T As Control)(ByVal parent As Control) As IEnumerable(Of T)
        Dim children As IEnumerable(Of Control) = parent.Controls.Cast(Of Control)()
        Return children.OfType(Of T)().Concat(children.SelectMany(Function(c) All(Of T)(c)))
    End Function

    ''' <summary>
    ''' Ampersand mnemonic markers are removed before comparing, so a button captioned "&amp;Save"
    ''' matches "Save".
    ''' </summary>
    Private Shared Function Has(ByVal dialog As Form, ByVal caption As String) As Boolean
        Return All(Of Button)(dialog).Any(Function(b) b.Text.Replace("&", "") = caption)
    End Function

    ''' <summary>
    ''' First throws when no button has the caption, which fails the answering step.
    ''' </summary>
    Private Shared Sub Press(ByVal dialog As Form, ByVal caption As String)
        All(Of Button)(dialog).First(Function(b) b.Text.Replace("&", "") = caption).PerformClick()
    End Sub

    ''' <summary>The item at the menu path; each menu on the way is opened, as that fills it.</summary>
    Private Shared Function MenuItem(ByVal form As MainForm, ByVal ParamArray path() As String) As ToolStripMenuItem
        ' For the path File, Save As, the loop finds "File" among the menu strip's items, opens
        ' and closes its drop-down to fill it, and then finds "Save As" among the entries.
        Dim item As ToolStripMenuItem = Nothing
        Dim items As ToolStripItemCollection = form.MainMenuStrip.Items
        For Each name As String In path
            If item IsNot Nothing Then item.ShowDropDown() : item.HideDropDown()
            ' Trailing "..." is also removed, so "Save As..." matches "Save As".
            item = items.OfType(Of ToolStripMenuItem)().First(Function(i) i.Text.Replace("&", "").Replace("...", "") = name)
            items = item.DropDownItems
        Next
        Return item
    End Function

    ''' <summary>Answers a file dialog: the name goes into its combo, then Save or Open.</summary>
    Private Shared Sub ChooseFile(ByVal dialog As Form, ByVal file As String)
        ' The file name goes into the dialog's first editable (DropDown style) combo.
        All(Of ComboBox)(dialog).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
        ' A dialog with a Save button is treated as a save dialog; any other is answered with
        ' Open.
        Press(dialog, If(Has(dialog, "Save"), "Save", "Open"))
    End Sub

    Private Shared Function Designer(ByVal form As MainForm) As BusinessCardDesigner
        Return Find(Of BusinessCardDesigner)(form, "BusinessCardDesigner")
    End Function

    Private Shared Function Diagram(ByVal form As MainForm) As BusinessCardDiagramClass
        Return Find(Of BusinessCardDiagramClass)(form, "businessCardDiagram")
    End Function

    ''' <summary>
    ''' Runs the window and, once it is shown, the test on its thread; dialogs go to answer (Nothing:
    ''' none expected). The window is then closed without the unsaved-changes question.
    ''' </summary>
    Private Shared Sub RunMainForm(ByVal answer As Action(Of Form), ByVal test As Action(Of MainForm))
        ' Exceptions on the window's thread cannot fail the test there, so they are kept here and
        ' rethrown after the thread ends.
        Dim failure As Exception = Nothing
        ' A Templates folder next to the program is created before the window starts.
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "Templates"))
        Dim ui As New Thread(
            Sub()
                ' The help viewer becomes the shell command true, which exits at once, so help
                ' requests open nothing.
                Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", "true")
                Dim form As New MainForm(), shown As Boolean = False
                ' Two timers: a timer does not tick while its own handler waits in a dialog.
                Dim answers As New System.Windows.Forms.Timer With {.Interval = 100}
                Dim starter As New System.Windows.Forms.Timer With {.Interval = 100}
                ' The test may only start after the window has been shown.
                AddHandler form.Shown, Sub() shown = True
                AddHandler answers.Tick,
                    Sub()
                        ' The last one shown: a dialog's own file dialog comes after it.
                        Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f IsNot form AndAlso f.Visible)
                        If dialog Is Nothing Then Return
                        Try
                            ' The startup wizard gets a manufacturer and stock, and both it and
                            ' the buy-now dialog are closed with Done. Every other dialog goes to
                            ' answer. When answer is Nothing, calling it throws, so an unexpected
                            ' dialog is recorded as a failure.
                            If TypeOf dialog Is StartupWizardDialog Then
                                Find(Of UltraComboEditor)(dialog, "cmbManufacturers").Text = "Avery"
                                Find(Of UltraComboEditor)(dialog, "cmbCardStocks").Text = "5371 - Laser Business Cards, White"
                            End If
                            If TypeOf dialog Is BuyNowDialog OrElse TypeOf dialog Is StartupWizardDialog Then
                                Find(Of Button)(dialog, "cmdDone").PerformClick()
                            Else
                                answer(dialog)
                            End If
                        Catch ex As Exception
                            ' Only the first dialog failure is kept. Closing the dialog lets the
                            ' test's blocked call return so the run can end.
                            If failure Is Nothing Then failure = New Exception("dialog " & dialog.Text, ex)
                            dialog.Close()
                        End Try
                    End Sub
                AddHandler starter.Tick,
                    Sub()
                        ' Forms of earlier tests (Mono's hidden printing dialogs) stay in OpenForms: only shown ones count.
                        If Not shown OrElse Application.OpenForms.Cast(Of Form)().Any(Function(f) f IsNot form AndAlso f.Visible) Then Return
                        ' Stopped before the test runs so that the test runs once.
                        starter.Stop()
                        Try
                            test(form)
                        Catch ex As Exception
                            failure = ex
                        End Try
                        ' This also runs after a failure, so the window still closes and
                        ' Application.Run returns.
                        Designer(form).SetModifiedFlag(False)
                        form.Close()
                    End Sub
                answers.Start()
                starter.Start()
                ' Application.Run blocks this thread until the window closes, and both timers tick
                ' inside it.
                Application.Run(form)
                answers.Dispose()
                starter.Dispose()
            End Sub)
        ' Windows Forms dialogs and drag and drop need a single-threaded apartment.
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        ' The window gets two minutes to close before the test fails.
        Assert.True(ui.Join(120000), "the main window did not close")
        If failure IsNot Nothing Then Throw New Exception("failed in the window", failure)
    End Sub

    <Fact>
    Public Sub NewSaveAsAndOpenRoundTripACardIntoTheRecentFilesAndTheTitle()
        Dim file As String = Path.Combine(Path.GetTempPath(), "mainform-test.abc")
        ' Deleting first means File.Exists at 416 proves this Save As wrote the file.
        IO.File.Delete(file)
        Dim asked As New List(Of String)
        RunMainForm(
            Sub(dialog)
                ' The unsaved-changes question is recorded and answered Yes; any other dialog is a
                ' file dialog given the test file.
                If dialog.Text = "Save Changes" Then asked.Add(dialog.Text) : Press(dialog, "Yes") : Return
                ChooseFile(dialog, file)
            End Sub,
            Sub(form)
                MenuItem(form, "File", "New").PerformClick()
                Designer(form).InsertTextNodeAtCenter(New UltraTreeNode("", "Jane Doe"))
                MenuItem(form, "File", "Save As").PerformClick()
                Assert.True(IO.File.Exists(file))

                MenuItem(form, "File", "New").PerformClick()
                Designer(form).InsertTextNodeAtCenter(New UltraTreeNode("", "Someone Else"))
                MenuItem(form, "File", "Open").PerformClick()
                ' After Open the model holds only the saved text node; the unsaved one is gone.
                Dim nodes As NodeCollection = Diagram(form).Model.Nodes
                Assert.Equal({"Jane Doe"}, nodes.OfType(Of TextNode)().Select(Function(t) t.Text).ToArray())
                Assert.Equal(1, nodes.Count)
                Assert.Equal(Title & file, form.Text)
                Dim recent As ToolStripMenuItem = MenuItem(form, "File", "Recent Files")
                ' The drop-down is opened to fill it, and its first entry is the file just opened.
                recent.ShowDropDown()
                Assert.Equal(file, recent.DropDownItems(0).Text)
                recent.HideDropDown()
            End Sub)
        ' Over the whole run the unsaved-changes question came exactly once.
        Assert.Equal({"Save Changes"}, asked.ToArray())
        IO.File.Delete(file)
    End Sub

    ''' <summary>Picks Avery and the stock with the product code given on the page-layout toolbar, then its Change Card Layout.</summary>
    Private Shared Sub ChangeLayoutOnToolbar(ByVal form As MainForm, ByVal sku As String)
        Dim bar As ToolStrip = Find(Of ToolStrip)(form, "tbrPageLayout")
        ' The first combo is the manufacturer and the second the stock.
        Dim combos As ToolStripComboBox() = bar.Items.OfType(Of ToolStripComboBox)().ToArray()
        combos(0).SelectedIndex = combos(0).FindStringExact("Avery")
        ' FindString matches by prefix, so the code followed by a space picks "8869 - Clean Edge
        ' Business Cards, White" for "8869" and not a longer code that starts with the same
        ' digits.
        combos(1).SelectedIndex = combos(1).FindString(sku & " ")
        bar.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = "Change Card Layout").PerformClick()
    End Sub

    <Fact>
    Public Sub TheLayoutToolbarSetsTheDesignersLayoutAndThePrintingLimits()
        RunMainForm(
            Nothing,
            Sub(form)
                ChangeLayoutOnToolbar(form, "8869")

                Dim layout As PageLayout = Designer(form).CurrentPageLayout
                Assert.Equal("8869", layout.ProductSKU)
                ' This stock's sheet holds 8 cards, across times down.
                Assert.Equal(8, layout.NumberAcross * layout.NumberDown)
                ' The start-card limit and the number of cards follow the count of cards on the
                ' sheet.
                Assert.Equal(8, Find(Of UltraNumericEditor)(form, "txtStartCard").MaxValue)
                Assert.Equal(8, Find(Of UltraNumericEditor)(form, "txtNumberOfCards").Value)
            End Sub)
    End Sub

    ''' <summary>Answers File > Card Layout with the Avery stock (8869 unless given) in the orientation given (index 1: Vertical) and the button given, and file dialogs with the file given.</summary>
    Private Shared Sub ChooseStockOrFile(ByVal dialog As Form, ByVal vertical As Boolean, ByVal file As String, Optional ByVal stock As String = "8869 - Clean Edge Business Cards, White", Optional ByVal button As String = "Done")
        If TypeOf dialog Is ChangePageLayoutDialog Then
            Find(Of UltraComboEditor)(dialog, "cmbManufacturers").Text = "Avery"
            Find(Of UltraComboEditor)(dialog, "cmbCardStocks").Text = stock
            ' Index 1 is shown as Vertical and 0 as Horizontal.
            Find(Of UltraOptionSet)(dialog, "ostOrientation").CheckedIndex = If(vertical, 1, 0)
            Press(dialog, button)
        Else
            ChooseFile(dialog, file)
        End If
    End Sub

    <Fact>
    Public Sub AStockTurnsExactlyAsItsOrientationAsksAndAReopenedVerticalCardStaysVertical()
        ' The answer lambda captures vertical and file, so changing them inside the test changes
        ' how the next dialog is answered. For Each below reuses this same vertical variable.
        Dim vertical As Boolean, file As String = ""
        Dim horizontalCard As String = Path.Combine(Path.GetTempPath(), "horizontal-test.abc"), verticalCard As String = Path.Combine(Path.GetTempPath(), "vertical-test.abc")
        IO.File.Delete(horizontalCard)
        IO.File.Delete(verticalCard)
        RunMainForm(
            Sub(dialog) ChooseStockOrFile(dialog, vertical, file),
            Sub(form)
                ' Returns the card's width, then its height.
                Dim size As Func(Of Single()) = Function() {Designer(form).CurrentPageLayout.CardWidth, Designer(form).CurrentPageLayout.CardHeight}
                file = horizontalCard
                MenuItem(form, "File", "Save As").PerformClick()
                For Each vertical In {True, False, True}
                    MenuItem(form, "File", "Card Layout").PerformClick()
                    ' Vertical gives a 2.0 by 3.5 card and horizontal 3.5 by 2.0. The sequence
                    ' True, False, True proves that each pick follows the chosen orientation and
                    ' not the previous one.
                    Assert.Equal(If(vertical, {2.0F, 3.5F}, {3.5F, 2.0F}), size())
                Next
                file = verticalCard
                MenuItem(form, "File", "Save As").PerformClick()

                file = horizontalCard
                ' Opening the horizontal card first means the vertical size checked at 493 comes
                ' from the vertical file.
                MenuItem(form, "File", "Open").PerformClick()
                file = verticalCard
                MenuItem(form, "File", "Open").PerformClick()
                Assert.Equal({2.0F, 3.5F}, size())
                ' A card that was just opened counts as unmodified.
                Assert.False(Designer(form).IsCardModified)
            End Sub)
        IO.File.Delete(horizontalCard)
        IO.File.Delete(verticalCard)
    End Sub

    <Fact>
    Public Sub ACancelledCardLayoutLeavesTheCardAndEveryStockInTheirOrientation()
        Dim vertical As Boolean = True, stock As String = "8869 - Clean Edge Business Cards, White", button As String = "Done"
        RunMainForm(
            Sub(dialog) ChooseStockOrFile(dialog, vertical, "", stock, button),
            Sub(form)
                ' The first pass picks the stock as Vertical and presses Done.
                MenuItem(form, "File", "Card Layout").PerformClick()
                ' The same stock picked again snaps to Horizontal, then Cancel.
                vertical = False : button = "Cancel"
                ' Here the Vertical card reports OrientationValue.Landscape with a 2.0 by 3.5
                ' size, and Cancel keeps both.
                MenuItem(form, "File", "Card Layout").PerformClick()
                Dim layout As PageLayout = Designer(form).CurrentPageLayout
                Assert.Equal(PageLayout.OrientationValue.Landscape, layout.Orientation)
                Assert.Equal({2.0F, 3.5F}, {layout.CardWidth, layout.CardHeight})

                vertical = True : stock = "8371 - Ink Jet Business Cards, White"
                ' 8371 is picked Vertical and then cancelled. The toolbar then sets 8371, which
                ' must come out 3.5 by 2.0, so the cancelled choice was not kept for that stock.
                MenuItem(form, "File", "Card Layout").PerformClick()
                ChangeLayoutOnToolbar(form, "8371")
                layout = Designer(form).CurrentPageLayout
                Assert.Equal("8371", layout.ProductSKU)
                Assert.Equal({3.5F, 2.0F}, {layout.CardWidth, layout.CardHeight})
            End Sub)
    End Sub

    <Fact>
    Public Sub FileOpenShowsTheCardsStockOnTheCardTabAndAFileThatIsNotACardLeavesTheCard()
        ' card stays the saved file, while file is later pointed at a file that is not a card.
        Dim card As String = Path.Combine(Path.GetTempPath(), "stock-test.abc"), file As String = card
        Dim messages As New List(Of String)
        RunMainForm(
            Sub(dialog)
                ' Message boxes are recorded by caption and closed; other dialogs get the stock or
                ' the file.
                If dialog.GetType().Name = "MessageBoxForm" Then messages.Add(dialog.Text) : dialog.Close() Else ChooseStockOrFile(dialog, False, file)
            End Sub,
            Sub(form)
                ' The card is saved with the wizard's stock, changed to another stock through Card
                ' Layout, and reopened.
                MenuItem(form, "File", "Save As").PerformClick()
                MenuItem(form, "File", "Card Layout").PerformClick()
                MenuItem(form, "File", "Open").PerformClick()
                ' The label shows the manufacturer and product code of the reopened card's stock,
                ' and its sheet allows start cards up to 10.
                Assert.Equal("Avery/5371", Find(Of Control)(form, "lblProductCode").Text)
                Assert.Equal(10, Find(Of UltraNumericEditor)(form, "txtStartCard").MaxValue)

                file = Path.Combine(Path.GetTempPath(), "bad.abc")
                IO.File.WriteAllText(file, "not a card")
                MenuItem(form, "File", "Open").PerformClick()
                ' A file that is not a card gives one error message, and the caption and layout
                ' stay those of the card already open.
                Assert.Equal({"Unable to open Business Card"}, messages.ToArray())
                Assert.Equal(Title & card, form.Text)
                Assert.Equal("5371", Designer(form).CurrentPageLayout.ProductSKU)
                IO.File.Delete(file)
            End Sub)
        IO.File.Delete(card)
    End Sub

    <Fact>
    Public Sub MenusFollowNoneOneOrSeveralSelectedNodes()
        RunMainForm(
            Nothing,
            Sub(form)
                Designer(form).InsertTextNodeAtCenter(New UltraTreeNode("", "One"))
                Designer(form).InsertTextNodeAtCenter(New UltraTreeNode("", "Two"))
                Dim enabled As Func(Of String, String, Boolean) = Function(menu, item) MenuItem(form, menu, item).Enabled

                ' With nothing selected, the whole Format and Tools menus and Delete are disabled.
                Diagram(form).SelectionList.Clear()
                Assert.False(MenuItem(form, "Format").Enabled)
                Assert.False(MenuItem(form, "Tools").Enabled)
                Assert.False(enabled("Edit", "Delete"))

                ' With one node selected, rotating and ordering are enabled, while aligning and
                ' sizing need at least two.
                Diagram(form).SelectionList.Add(Diagram(form).Model.Nodes(0))
                Assert.True(MenuItem(form, "Format").Enabled)
                Assert.True(enabled("Tools", "Rotate Left"))
                Assert.True(enabled("Format", "Bring to Front"))
                Assert.False(enabled("Format", "Align Lefts"))
                Assert.False(enabled("Format", "Same Size"))

                MenuItem(form, "Edit", "Select All").PerformClick()
                ' Select All picks both inserted nodes, which enables the commands that act on
                ' several.
                Assert.Equal(2, Diagram(form).SelectionList.Count)
                Assert.True(enabled("Format", "Align Lefts"))
                Assert.True(enabled("Format", "Same Size"))
                Assert.True(enabled("Edit", "Delete"))
            End Sub)
    End Sub

    <Fact>
    Public Sub ClosingWithUnsavedChangesAsksAndNoKeepsTheWindow()
        Dim asked As New List(Of String)
        RunMainForm(
            Sub(dialog)
                asked.Add(dialog.Text)
                Press(dialog, "No")
            End Sub,
            Sub(form)
                Designer(form).InsertTextNodeAtCenter(New UltraTreeNode("", "Unsaved"))
                ' Closing with unsaved changes asks first; answering No cancels the close, so the
                ' window stays visible. RunMainForm then clears the flag so its own Close does not
                ' ask.
                form.Close()
                Assert.Equal({"Quit without saving?"}, asked.ToArray())
                Assert.True(form.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveAsGraphicWritesTheCardInTheChosenFormatAndResolutionWithTheWatermark()
        ' The option set's order (BMP, PNG, JPEG, TIFF, EMF). GDI+ has no EMF encoder: a bitmap saved as EMF is written as PNG (on Windows too).
        Dim formats As ImageFormat() = {ImageFormat.Bmp, ImageFormat.Png, ImageFormat.Jpeg, ImageFormat.Tiff, ImageFormat.Png}
        ' The answer lambda reads index, dpi, file and chosen, and the test loop sets them before
        ' each export.
        Dim index, dpi As Integer, file As String = "", chosen As Boolean
        RunMainForm(
            Sub(dialog)
                If TypeOf dialog IsNot SaveAsGraphicDialog Then ChooseFile(dialog, file) : Return
                ' An enabled Done means a file name has been chosen, so the export is confirmed.
                If Find(Of Button)(dialog, "cmdDone").Enabled Then Press(dialog, "Done") : Return
                ' chosen stops later ticks from setting the options again and reopening the file
                ' chooser while the dialog waits.
                If chosen Then Return
                chosen = True
                Find(Of UltraOptionSet)(dialog, "ostGraphicType").CheckedIndex = index
                Find(Of UltraComboEditor)(dialog, "cmbResolutions").Text = CStr(dpi)
                ' Its file dialog is answered on a later tick, so this one returns first.
                Dim choose As Button = Find(Of Button)(dialog, "cmdChooseFilename")
                dialog.BeginInvoke(New MethodInvoker(AddressOf choose.PerformClick))
            End Sub,
            Sub(form)
                Dim layout As PageLayout = Designer(form).CurrentPageLayout
                For index = 0 To formats.Length - 1
                    ' Even indexes export at 96 dpi and odd ones at 300.
                    dpi = If(index Mod 2 = 0, 96, 300)
                    file = Path.Combine(Path.GetTempPath(), "card-graphic." & {"bmp", "png", "jpg", "tif", "emf"}(index))
                    IO.File.Delete(file)
                    chosen = False
                    MenuItem(form, "File", "Save As Graphic").PerformClick()
                    Using written As New Bitmap(file)
                        Assert.Equal(formats(index), written.RawFormat)
                        ' Pixel size is card inches times dpi; a 3.5 by 2.0 card at 300 dpi gives
                        ' 1050 by 600.
                        Assert.Equal(New Size(CInt(layout.CardWidth * dpi), CInt(layout.CardHeight * dpi)), written.Size)
                        ' A blank card: whatever is not white is the watermark.
                        Assert.InRange(DesignerTests.NonWhitePixels(written), written.Width * written.Height \ 400, written.Width * written.Height \ 8)
                    End Using
                    IO.File.Delete(file)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub ThePictureToolPutsAPictureLargerThanTheCardShrunkAtItsCentre()
        Dim file As String = Path.Combine(Path.GetTempPath(), "picture-test.png")
        ' A 600 by 300 picture is wider than the card and has an aspect ratio of 2.
        Using picture As New Bitmap(600, 300)
            picture.Save(file, ImageFormat.Png)
        End Using
        RunMainForm(
            Sub(dialog) ChooseFile(dialog, file),
            Sub(form)
                ' The toolbox's Picture tool, as the main window handles its click.
                GetType(MainForm).GetMethod("ObjectToolbox_ToolClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {Nothing, New ToolboxControl.ToolClickEventArgs("BitmapTool")})
                Dim model As Model = Diagram(form).Model
                Dim picture As BitmapNode = Assert.IsType(Of BitmapNode)(model.Nodes.Cast(Of Object)().Single())
                ' The picture is shrunk to within 3 units of the card's width.
                Assert.InRange(picture.Width, model.Width - 3, model.Width)
                ' Shrinking keeps the 2:1 ratio to three decimal places.
                Assert.Equal(2.0, picture.Width / picture.Height, 3)
                ' The picture's centre must match the card's centre to two decimal places.
                Assert.Equal(model.Width / 2, picture.Location.X + picture.Width / 2, 2)
                Assert.Equal(model.Height / 2, picture.Location.Y + picture.Height / 2, 2)
            End Sub)
        IO.File.Delete(file)
    End Sub

    ''' <summary>
    ''' A key as the message loop hands it to the focused control: its ProcessCmdKey, where the menus
    ''' see their shortcuts, then, if that leaves it, the control's own handling.
    ''' </summary>
    Private Shared Sub Key(ByVal form As MainForm, ByVal keyData As Keys)
        ' The key goes to the focused control; with none focused, it is dropped.
        Dim focused As Control = All(Of Control)(form).FirstOrDefault(Function(c) c.Focused)
        If focused Is Nothing Then Return
        ' And Keys.KeyCode strips the modifiers, so Control Or C puts only C in the message, while
        ' ProcessCmdKey still receives the full keyData.
        Dim args As Object() = {Message.Create(focused.Handle, &H100, New IntPtr(keyData And Keys.KeyCode), IntPtr.Zero), keyData}
        ' True means a shortcut handled the key, so the control's own handling is skipped.
        If CBool(GetType(Control).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(focused, args)) Then Return
        GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(focused, {args(0)})
    End Sub

    ''' <summary>A left-button drag on the card between two card points (100 %).</summary>
    Private Shared Sub Drag(ByVal form As MainForm, ByVal from As PointF, ByVal [to] As PointF)
        ' The button goes down at from, and both the move and the release happen at to.
        For Each e In {("OnMouseDown", from), ("OnMouseMove", [to]), ("OnMouseUp", [to])}
            TemplatesAndDrawingTests.Mouse(Diagram(form), e.Item1, e.Item2.X, e.Item2.Y)
        Next
    End Sub

    <Fact>
    Public Sub EditingKeysTypedIntoANewTextStayInItAndEscGivesTheKeyboardBackToTheCard()
        RunMainForm(
            Nothing,
            Sub(form)
                Dim nodes As NodeCollection = Diagram(form).Model.Nodes
                Designer(form).ActivateTool("RectangleTool")
                ' Dragging with the rectangle tool draws a rectangle, which becomes the only node.
                Drag(form, New PointF(24, 24), New PointF(96, 72))
                Dim rectangle As Object = nodes(0)
                ' With the new rectangle focused on the card, Control+C copies it.
                Key(form, Keys.Control Or Keys.C)
                Designer(form).ActivateTool("TextTool")
                ' Dragging with the text tool opens a new text for typing.
                Drag(form, New PointF(144, 120), New PointF(264, 144))
                Key(form, Keys.Control Or Keys.V)
                Key(form, Keys.Control Or Keys.A)
                ' The paste and select-all went to the text being typed, so the card holds only
                ' the rectangle and nothing was pasted onto it.
                Assert.Equal({rectangle}, nodes.Cast(Of Object)().ToArray())

                ' The empty text is dropped; the rectangle is still selected.
                Key(form, Keys.Escape)
                ' After Esc, Delete reaches the card and removes the still-selected rectangle.
                Key(form, Keys.Delete)
                Assert.Empty(nodes)
            End Sub)
    End Sub

    ''' <summary>A left-button mouse message (down, move, up) at a point of a control: to its window procedure or, posted, to its thread's queue.</summary>
    Private Shared Sub MouseMessage(ByVal target As Control, ByVal msg As Integer, ByVal at As Point, Optional ByVal posted As Boolean = False)
        ' lParam packs Y into the high 16 bits and X into the low ones: the point (10, 20) gives
        ' 20 << 16 Or 10 = 1310730.
        Dim m As Message = Message.Create(target.Handle, msg, New IntPtr(1), New IntPtr(at.Y << 16 Or at.X))
        If Not posted Then
            ' Unposted messages go straight to the control's protected window procedure.
            GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {m})
            Return
        End If
        ' Posting goes through a non-public platform method found by reflection, whose message
        ' type is an enum, so the integer is converted to it first.
        Dim msgType As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.Msg")
        GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI").
            GetMethod("PostMessage", BindingFlags.NonPublic Or BindingFlags.Static, Nothing, {GetType(IntPtr), msgType, GetType(IntPtr), GetType(IntPtr)}, Nothing).
            Invoke(Nothing, {m.HWnd, [Enum].ToObject(msgType, msg), m.WParam, m.LParam})
    End Sub

    <Fact>
    Public Sub APersonalInformationRowIsDraggedOntoTheCardOnceTheMouseLeavesTheDragBoxAndNotOnAWobble()
        RunMainForm(
            Nothing,
            Sub(form)
                ' The third tab shows the personal-information tree.
                Dim tabs As UltraTabControl = Find(Of UltraTabControl)(Find(Of ObjectToolbox)(form, "ObjectToolbox"), "UltraTabControl1")
                tabs.SelectedTab = tabs.Tabs(2)
                Dim tree As UltraTree = Find(Of UltraTree)(form, "tvwPersonalInformation")
                Dim row As UltraTreeNode = tree.Nodes(0).Nodes(2)
                row.EnsureVisible()
                ' The press lands 4 pixels inside the row's top-left corner.
                Dim press As Point = row.Bounds.Location + New Size(4, 4)

                ' The mouse waits over the card. Mono's drag loop takes the thread's messages until the button
                ' is released: a move is posted beforehand, and the release once the card is dragged over.
                Cursor.Position = Diagram(form).PointToScreen(Point.Round(Diagram(form).View.ViewToDeviceF(New PointF(120, 60))))
                ' Lets the window process the cursor move before the drag starts.
                Application.DoEvents()
                ' Each time the card is dragged over, the release is posted, which ends the drag
                ' loop there.
                AddHandler Diagram(form).DragOver, Sub() MouseMessage(tree, &H202, press, posted:=True)
                MouseMessage(tree, &H200, press, posted:=True)
                ' The press is delivered directly.
                MouseMessage(tree, &H201, press)
                ' A one-pixel wobble stays inside the drag box, so no drag starts and the card
                ' stays empty.
                MouseMessage(tree, &H200, press + New Size(1, 1))
                Assert.Empty(Diagram(form).Model.Nodes)
                ' Moving down by the full drag-box height leaves the box and starts the drag.
                MouseMessage(tree, &H200, press + New Size(0, SystemInformation.DragSize.Height))
                ' The drop reaches the card through the window's own message loop.
                For i As Integer = 1 To 20
                    Application.DoEvents()
                    Thread.Sleep(50)
                Next
                Assert.Equal({"Address Line 1"}, Diagram(form).Model.Nodes.OfType(Of TextNode)().Select(Function(t) t.Text).ToArray())

                ' Zoomed in, a row dropped by the right edge keeps the height it was dropped at, and one
                ' dropped by the bottom edge the place across; each is moved just inside the card.
                Find(Of Button)(Designer(form), "cmdZoomIn").PerformClick()
                ' Magnification is a percentage, so a width of 150 gives a factor of 1.5.
                Dim zoom As Single = Diagram(form).View.Magnification.Width / 100.0F
                Assert.NotEqual(1.0F, zoom)
                Dim model As Model = Diagram(form).Model
                ' The two drops land 4 units inside the card's right edge and inside its bottom
                ' edge.
                For Each dropAt In {New PointF(model.Width - 4, 60), New PointF(60, model.Height - 4)}
                    Dim screenPoint As Point = Diagram(form).PointToScreen(Point.Round(Diagram(form).View.ViewToDeviceF(New PointF(dropAt.X * zoom, dropAt.Y * zoom))))
                    ' OnDragDrop is raised directly with the row as data and a screen position.
                    GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Diagram(form), {New DragEventArgs(New DataObject(row), 0, screenPoint.X, screenPoint.Y, DragDropEffects.All, DragDropEffects.Copy)})
                    Dim dropped As TextNode = model.Nodes.OfType(Of TextNode)().Last()
                    ' A Y of 60 marks the drop by the right edge.
                    Dim byRightEdge As Boolean = dropAt.Y = 60
                    ' The coordinate along the edge stays within 1 of 60, and the far side of the
                    ' text ends up within 3 units inside the card.
                    Assert.InRange(If(byRightEdge, dropped.Location.Y, dropped.Location.X), 59, 61)
                    Assert.InRange(If(byRightEdge, dropped.Location.X + dropped.Width, dropped.Location.Y + dropped.Height), If(byRightEdge, model.Width, model.Height) - 3, If(byRightEdge, model.Width, model.Height))
                Next
            End Sub)
    End Sub

End Class
