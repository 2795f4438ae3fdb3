Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Linq
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports BusinessCardVersion3
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinTabControl

''' <summary>
''' File > Print, the outline test page and the Print button, through the main window on Avery 8371
''' (2 across, 5 down: 10 slots a sheet). Each test runs the window on a thread of its own; a timer
''' answers the start dialogs, the print dialog and the message boxes (keeping their captions).
''' </summary>
Public Class PrintingTests

    ''' <summary>
    ''' Captions of every message box the timer answers, in the order they were closed; each test
    ''' reads them only after the window's thread has been joined.
    ''' </summary>
    Private ReadOnly _messages As New List(Of String)
    ' cups-pdf writes into PDF in the job owner's home as /etc/passwd gives it, whatever HOME says.
    Private ReadOnly _pdfFolder As String = Path.Combine(File.ReadAllLines("/etc/passwd").Select(Function(l) l.Split(":"c)).First(Function(f) f(0) = Environment.UserName)(5), "PDF")

    ''' <summary>
    ''' Searches all descendants, not only direct children, and takes the first match; a missing
    ''' name throws from the index and a control of another type throws from the cast.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return DirectCast(parent.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' Reads a non-public instance property by reflection, so tests can swap its PrintController or
    ''' hook its PrintPage before printing.
    ''' </summary>
    Private Shared Function PrintDocumentOf(ByVal main As MainForm) As PrintDocument
        Return DirectCast(GetType(MainForm).GetProperty("printDocument", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(main), PrintDocument)
    End Function

    ''' <summary>
    ''' Only the top-level item whose text is exactly "&amp;File" is searched; sub-items are
    ''' compared with ampersands stripped, so "Print outline Test Page" matches whatever access key
    ''' the menu uses.
    ''' </summary>
    Private Shared Sub ClickMenu(ByVal main As MainForm, ByVal caption As String)
        Dim file As ToolStripMenuItem = main.MainMenuStrip.Items.OfType(Of ToolStripMenuItem)().First(Function(i) i.Text = "&File")
        file.DropDownItems.OfType(Of ToolStripMenuItem)().First(Function(i) i.Text.Replace("&", "") = caption).PerformClick()
    End Sub

    ''' <summary>
    ''' Works on the main window and on the print dialog alike, since both hold editors with these
    ''' names.
    ''' </summary>
    Private Shared Sub SetStartAndNumber(ByVal parent As Control, ByVal start As Integer, ByVal number As Integer)
        Find(Of UltraNumericEditor)(parent, "txtNumberOfCards").Value = number
        Find(Of UltraNumericEditor)(parent, "txtStartCard").Value = start
    End Sub

    ''' <summary>
    ''' Returns {start, number}, the order the assertions compare against.
    ''' </summary>
    Private Shared Function StartAndNumber(ByVal parent As Control) As Integer()
        Return {CInt(Find(Of UltraNumericEditor)(parent, "txtStartCard").Value), CInt(Find(Of UltraNumericEditor)(parent, "txtNumberOfCards").Value)}
    End Function

    ''' <summary>
    ''' Runs on each timer tick on the window's own thread; the open forms are copied first because
    ''' clicking Done closes forms and changes Application.OpenForms during the loop.
    ''' </summary>
    Private Sub Answer(ByVal answerPrint As Action(Of Form), ByVal stock As String())
        For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If Not dialog.Visible OrElse Not dialog.Modal Then Continue For
            If TypeOf dialog Is BuyNowDialog Then
                Find(Of Button)(dialog, "cmdDone").PerformClick()
            ElseIf TypeOf dialog Is StartupWizardDialog Then
                ' stock(0) is the manufacturer, stock(1) the card stock, and any third element
                ' asks for Vertical (option index 1).
                Dim stocks As UltraComboEditor = Find(Of UltraComboEditor)(dialog, "cmbCardStocks"), orientation As UltraOptionSet = Find(Of UltraOptionSet)(dialog, "ostOrientation")
                Find(Of UltraComboEditor)(dialog, "cmbManufacturers").Value = stock(0)
                ' The stock turned Vertical, left for another and picked again comes back Horizontal.
                stocks.Value = stock(1)
                orientation.CheckedIndex = 1
                ' Switches to whichever of the first two items is not selected, so picking
                ' stock(1) again is a real change; the list needs at least two stocks.
                stocks.SelectedIndex = If(stocks.SelectedIndex = 0, 1, 0)
                stocks.Value = stock(1)
                If stock.Length > 2 Then orientation.CheckedIndex = 1
                Find(Of Button)(dialog, "cmdDone").PerformClick()
            ElseIf TypeOf dialog Is BusinessCardVersion3.PrintDialog Then
                ' The test's callback fills the print dialog before Done; tests that pass Nothing
                ' never expect this dialog.
                answerPrint(dialog)
                Find(Of Button)(dialog, "cmdDone").PerformClick()
            ElseIf dialog.GetType().Name = "MessageBoxForm" Then
                _messages.Add(dialog.Text)
                dialog.Controls.OfType(Of Button)().First().PerformClick()
            End If
        Next
    End Sub

    ''' <summary>Runs body with the main window open (the wizard's new blank card), on an STA thread of its own.</summary>
    Private Sub WithMainForm(ByVal answerPrint As Action(Of Form), ByVal body As Action(Of MainForm), ParamArray stock As String())
        ' With no stock given, Avery 8371 portrait is used.
        If stock.Length = 0 Then stock = {"Avery", "8371 - Ink Jet Business Cards, White"}
        Dim failure As Exception = Nothing
        Dim ui As New Thread(
            Sub()
                ' Exceptions raised inside event handlers arrive here; If(failure, ...) keeps the
                ' first one.
                AddHandler Application.ThreadException, Sub(sender, e) failure = If(failure, e.Exception)
                Try
                    ' The Templates folder and the saved "showquickstart" setting are put in place
                    ' before MainForm is constructed.
                    Directory.CreateDirectory(Path.Combine(Application.StartupPath, "Templates"))
                    TheXmlSettings.SaveSetting("BRITEREX Business Card Creator", "Application Settings", "showquickstart", "no")
                    ' A Windows Forms timer ticks on the thread that created it, and modal dialogs
                    ' keep pumping messages, so Answer keeps running while the body is blocked in
                    ' ShowDialog or a message box.
                    Using timer As New System.Windows.Forms.Timer With {.Interval = 100}
                        AddHandler timer.Tick, Sub() Answer(answerPrint, stock)
                        timer.Start()
                        ' Disposing the window after the body lets the thread end, which is what
                        ' Join waits for.
                        Using main As New MainForm()
                            main.Show()
                            body(main)
                        End Using
                    End Using
                Catch ex As Exception
                    failure = If(failure, ex)
                End Try
            End Sub)
        ' Windows Forms needs a single-threaded apartment.
        ui.SetApartmentState(ApartmentState.STA)
        ' A background thread cannot keep the test process alive if Join times out.
        ui.IsBackground = True
        ui.Start()
        Assert.True(ui.Join(60000), "the main window's dialogs were not answered")
        ' Rethrows on the test thread and keeps the original stack trace.
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>The sheets of MainForm's print document on a preview controller, from a 96 dpi card and slot 0, as the Preview tab makes them.</summary>
    Private Shared Function PreviewPages(ByVal main As MainForm) As PreviewPageInfo()
        ' Rebuilds the preview through the form's non-public method before printing.
        GetType(MainForm).GetMethod("RefreshPrintPreview", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, Nothing)
        ' The preview controller renders each page to an image instead of sending it to a printer;
        ' one PreviewPageInfo comes back per sheet.
        Dim controller As New PreviewPrintController()
        PrintDocumentOf(main).PrintController = controller
        PrintDocumentOf(main).Print()
        Return controller.GetPreviewPageInfo()
    End Function

    ''' <summary>Whether the sheet has ink in the area, in inches (the paper's size is in hundredths of an inch).</summary>
    Private Shared Function Inked(ByVal page As PreviewPageInfo, ByVal area As RectangleF) As Boolean
        Dim sheet As Bitmap = DirectCast(page.Image, Bitmap)
        ' Pixels per inch: image width divided by paper width in hundredths, times 100; an
        ' 816-pixel image of an 850-hundredths sheet gives 816 / 850 × 100 = 96.
        Dim perInch As Single = sheet.Width / page.PhysicalSize.Width * 100
        For x As Integer = CInt(area.Left * perInch) To CInt(area.Right * perInch)
            ' Every column but only every second row is sampled; any pixel that is not pure white
            ' counts as ink.
            For y As Integer = CInt(area.Top * perInch) To CInt(area.Bottom * perInch) Step 2
                If sheet.GetPixel(x, y).ToArgb() <> Color.White.ToArgb() Then Return True
            Next
        Next
        Return False
    End Function

    ''' <summary>
    ''' For each sheet, which of the 10 slots of Avery 8371 hold ink: margins 0.75 in (left) and 0.5 in
    ''' (top), cards 3.5 x 2 in, no gaps; all turned for landscape.
    ''' </summary>
    Private Shared Function InkedSlots(ByVal pages As PreviewPageInfo(), Optional ByVal landscape As Boolean = False) As String()
        ' Landscape swaps the margins and card sides and fits 5 cards across.
        Dim across As Integer = If(landscape, 5, 2), margin As SizeF = If(landscape, New SizeF(0.5F, 0.75F), New SizeF(0.75F, 0.5F)), card As SizeF = If(landscape, New SizeF(2, 3.5F), New SizeF(3.5F, 2))
        ' Column is slot Mod across and row is slot \ across, and each area is inset 0.2 in on
        ' every side so edges and neighbours don't count; portrait slot 3 gives column 1, row 1,
        ' area from (4.45, 2.7) in, 3.1 × 1.6 in. Each sheet becomes ten characters, X for ink and
        ' . for none.
        Return pages.Select(Function(page) String.Concat(Enumerable.Range(0, 10).Select(
            Function(slot) If(Inked(page, New RectangleF(margin.Width + (slot Mod across) * card.Width + 0.2F, margin.Height + (slot \ across) * card.Height + 0.2F, card.Width - 0.4F, card.Height - 0.4F)), "X", ".")))).ToArray()
    End Function

    <Fact>
    Public Sub PrintPageDrawsFromTheStartCardOnOverAsManySheetsAsNeeded()
        WithMainForm(Nothing,
                     Sub(main)
                         ' Start 3 leaves slots 1 and 2 empty; 8 cards fill the rest of sheet one,
                         ' and the remaining 4 go on sheet two.
                         SetStartAndNumber(main, 3, 12)
                         Dim pages As PreviewPageInfo() = PreviewPages(main)
                         Assert.Equal({"..XXXXXXXX", "XXXX......"}, InkedSlots(pages))
                         ' The cards reach the layout's right edge, 0.75 + 2 x 3.5 in, as on the printed sheet.
                         Assert.True(Inked(pages(0), New RectangleF(7.7F, 5.5F, 0.04F, 0.1F)))
                     End Sub)
    End Sub

    <Fact>
    Public Sub ALandscapeSheetHoldsItsCardsTurned()
        WithMainForm(Nothing,
                     Sub(main)
                         Dim pages As PreviewPageInfo() = PreviewPages(main)
                         ' 1100 × 850 hundredths of an inch is a Letter sheet turned landscape.
                         Assert.Equal(New Size(1100, 850), pages(0).PhysicalSize)
                         Assert.Equal({"XXXXXXXXXX"}, InkedSlots(pages, True))
                     End Sub, "Avery", "8371 - Ink Jet Business Cards, White", "Vertical")
    End Sub

    <Fact>
    Public Sub TheSheetIsTheLayoutsPaper()
        ' The third element is the expected paper name; only the first two are passed on, so the
        ' orientation stays at its default.
        For Each stock As String() In {({"Avery", "8371 - Ink Jet Business Cards, White", "US Letter"}), ({"Sigel", "DP839 - Visitenkarten, glatte Kanten", "A4"})}
            WithMainForm(Nothing,
                         Sub(main)
                             ' An assertion failing inside PrintPage throws on the window's thread
                             ' and is carried back through failure.
                             AddHandler PrintDocumentOf(main).PrintPage, Sub(sender, e) Assert.Equal(stock(2), e.PageSettings.PaperSize.PaperName)
                             PreviewPages(main)
                         End Sub, stock(0), stock(1))
        Next
    End Sub

    <Fact>
    Public Sub TheOutlineTestPageIsOneSheetFromTheStartCardAndKeepsStartAndNumber()
        ' The print dialog asks for start 3 and one card on the "PDF" printer, while the main
        ' window holds 2 and 12.
        WithMainForm(Sub(dlg)
                         SetStartAndNumber(dlg, 3, 1)
                         Find(Of UltraComboEditor)(dlg, "cmbInstalledPrinters").Text = "PDF"
                     End Sub,
                     Sub(main)
                         SetStartAndNumber(main, 2, 12)
                         Dim controller As New PreviewPrintController()
                         PrintDocumentOf(main).PrintController = controller
                         ' The menu opens the print dialog modally; the timer fills it and clicks
                         ' Done.
                         ClickMenu(main, "Print outline Test Page")
                         Assert.Equal(1, controller.GetPreviewPageInfo().Length)
                         ' Printing the test page must not copy the dialog's values back into the
                         ' main window.
                         Assert.Equal({2, 12}, StartAndNumber(main))
                     End Sub)
        ' Unlike File > Print, the test page shows no message box here.
        Assert.Empty(_messages)
    End Sub

    <Fact>
    Public Sub PrintWritesTheSheetsToThePdfPrinterAndRemembersIt()
        ' Files already present are noted so that only the new job's PDF is picked up.
        Directory.CreateDirectory(_pdfFolder)
        Dim before As String() = Directory.GetFiles(_pdfFolder, "*.pdf")
        WithMainForm(Sub(dlg)
                         Find(Of UltraComboEditor)(dlg, "cmbInstalledPrinters").Text = "PDF"
                         SetStartAndNumber(dlg, 3, 12)
                     End Sub,
                     Sub(main)
                         ' The sheets are looked at on the Preview tab first.
                         Find(Of UltraTabControl)(main, "tbMain").Tabs("Preview").Selected = True
                         main.Refresh()
                         ClickMenu(main, "Print")
                     End Sub)
        ' Exactly one message box, the evaluation notice, is shown while printing.
        Assert.Equal({"EVALUTATION VERSION - Business Cards will be watermarked."}, _messages)
        Assert.Equal("PDF", TheXmlSettings.GetSetting("BRITEREX Business Card Creator", "Application Settings", "defaultprinter", ""))
        ' cups-pdf writes the job into ~/PDF within a few seconds: two sheets.
        Dim pdf As String = Nothing
        ' Polls up to 300 times at 100 ms intervals, about 30 seconds.
        For i As Integer = 1 To 300
            pdf = Directory.GetFiles(_pdfFolder, "*.pdf").Except(before).FirstOrDefault()
            If pdf IsNot Nothing Then Exit For
            Thread.Sleep(100)
        Next
        Assert.NotNull(pdf)
        ' The extra half second gives the writer time to finish the file before it is read.
        Thread.Sleep(500)
        ' Counts page objects; \b keeps "/Type /Pages" from matching. Start 3 with 12 cards needs
        ' two sheets.
        Assert.Equal(2, System.Text.RegularExpressions.Regex.Matches(File.ReadAllText(pdf), "/Type\s*/Page\b").Count)
    End Sub

    ''' <summary>Types into the box's text, with no Enter and without leaving it.</summary>
    Private Shared Sub TypeInto(ByVal parent As Control, ByVal name As String, ByVal text As String)
        ' Writes to the editor's inner TextBox, bypassing its Value.
        Find(Of UltraNumericEditor)(parent, name).Controls.OfType(Of TextBox)().First().Text = text
    End Sub

    <Fact>
    Public Sub FilePrintDrawsTheStartAndNumberTypedIntoTheDialog()
        ' Without an As clause, the For Each below reuses this variable, so the dialog callback
        ' sees the pair of the current pass.
        Dim typed As String() = Nothing
        WithMainForm(Sub(dlg)
                         Find(Of UltraComboEditor)(dlg, "cmbInstalledPrinters").Text = "PDF"
                         TypeInto(dlg, "txtStartCard", typed(0))
                         TypeInto(dlg, "txtNumberOfCards", typed(1))
                     End Sub,
                     Sub(main)
                         Dim drawn As New List(Of String)
                         ' Each pass first types 5 and 2 into the main window, then types the pair
                         ' into the print dialog; only the dialog's values may reach the sheet.
                         For Each typed In {({"4", "3"}), ({"3", "0"})}
                             ' Start Card 5 and Number of Cards 2 typed on the Preview tab first.
                             TypeInto(main, "txtStartCard", "5")
                             TypeInto(main, "txtNumberOfCards", "2")
                             Assert.Equal({5, 2}, StartAndNumber(main))
                             Dim controller As New PreviewPrintController()
                             PrintDocumentOf(main).PrintController = controller
                             ClickMenu(main, "Print")
                             ' Each pass prints one sheet; start 4 with 3 cards fills slots 4 to
                             ' 6.
                             drawn.AddRange(InkedSlots(controller.GetPreviewPageInfo()))
                         Next
                         ' 0 cards is the editor's least, 1.
                         Assert.Equal({"...XXX....", "..X......."}, drawn)
                     End Sub)
    End Sub

    <Fact>
    Public Sub NoPrinterOrOneNotInTheListGivesTheProgramsMessages()
        ' Shared the same way as in the test above: the print dialog receives whichever text the
        ' loop set last, "No Such Printer".
        Dim typed As String = ""
        WithMainForm(Sub(dlg) Find(Of UltraComboEditor)(dlg, "cmbInstalledPrinters").Text = typed,
                     Sub(main)
                         Find(Of UltraTabControl)(main, "tbMain").Tabs("Preview").Selected = True
                         Dim printers As UltraComboEditor = Find(Of UltraComboEditor)(main, "cmbInstalledPrinters")
                         ' An empty name and an unknown name are each tried with the Print button
                         ' on the Preview tab.
                         For Each typed In {"", "No Such Printer"}
                             printers.Text = typed
                             Find(Of Button)(main, "cmdPrint").PerformClick()
                         Next
                         ClickMenu(main, "Print")
                         ClickMenu(main, "Print outline Test Page")
                     End Sub)
        Dim evaluation As String = "EVALUTATION VERSION - Business Cards will be watermarked."
        ' In order: the evaluation notice before each print attempt, "Select a printer" for the
        ' empty name, "Select a printer from list" for the unknown name from the button and again
        ' from File > Print, and finally "Invalid printer chosen" from the test page, with no
        ' evaluation notice before it.
        Assert.Equal({evaluation, "Select a printer", evaluation, "Select a printer from list", evaluation, "Select a printer from list", "Invalid printer chosen"}, _messages)
    End Sub

End Class
