' These handlers connect the main form's menus and toolbar to the business card designer and the
' printing code. Most handlers pass straight through to a designer method, then refresh the
' properties panel or the enabled state of menu items. File handlers keep currentFileName and the
' window title in step with the card on disk. Printing shares form state with the PrintPage
' handler: inPrintPreviewMode, cardPrintIndex, _printCardBitmap and the start and count text
' boxes. The print handlers set these before printDocument or the preview reads them.
Option Strict Off
Option Explicit On 

Imports System.Drawing.Printing
Imports Infragistics.Win.Printing

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Printing Members"
#End Region

#Region "Printing Members"
#End Region

#Region "Menu Events"

#Region "File Menu"

    ''' <summary>
    ''' Opens a saved card file, loads it and applies its page layout. The title and currentFileName
    ''' change only after the load succeeds.
    ''' </summary>
    Private Sub mnuFileOpen_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)

        ' Unsaved changes need the user's consent. The default button is No, so pressing Enter
        ' keeps the current card.
        If BusinessCardDesigner.IsCardModified Then
            ' Answering No returns here, before the file dialog opens.
            If MessageBox.Show("You have not saved the current Business Card. Do you want to open a new Card without saving?", "Save Changes", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Return
        End If

        Dim myDialog As New OpenFileDialog
        myDialog.InitialDirectory = Application.StartupPath & "\BusinessCards\"
        myDialog.RestoreDirectory = True
        myDialog.CheckFileExists = True
        myDialog.DefaultExt = "abc"
        myDialog.Filter = "BRITEREX Business Cards (*.abc)|*.abc"
        myDialog.Multiselect = False

        ' Cancelling the dialog leaves the current card, file name and title as they were.
        If myDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            If myDialog.FileName = "" Then Exit Sub
            ' A failed load stops here, so the page layout, currentFileName and title still
            ' describe the previous card.
            If Not OpenBusinessCard(myDialog.FileName) Then Exit Sub
            ' The loaded card carries its own page layout, so it is reapplied to the form once the
            ' file is open.
            SetPageLayout(BusinessCardDesigner.CurrentPageLayout)

            ' The name is recorded so a later Save writes back to this same file without asking.
            currentFileName = myDialog.FileName
            Me.Text = "BRITEREX Business Card Creator - " & currentFileName
        End If
    End Sub

#Region "Wizard"
    ''' <summary>
    ''' The wizard is started with False.
    ''' </summary>
    Private Sub mnuFileBusinessCardWizard_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        ShowBusinessCardWizard(False)
    End Sub
#End Region

    ''' <summary>
    ''' Saves to the current file. An unnamed card goes through Save As first.
    ''' </summary>
    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        ' An empty name means the card has never been saved or opened. Save As asks for a path and
        ' sets currentFileName on OK.
        If currentFileName = "" Then
            mnuFileSaveAs_Click(sender, e)
        End If

        ' If Save As was cancelled, currentFileName is still empty and nothing is written.
        If Not (currentFileName = "") Then BusinessCardDesigner.SaveBusinessCardToFile(currentFileName)
    End Sub


    ''' <summary>
    ''' Asks for a path, writes the card there and makes that path the current file. It also adds
    ''' the path to the recent-files list and puts it in the title.
    ''' </summary>
    Private Sub mnuFileSaveAs_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        Dim myDialog As New SaveFileDialog
        myDialog.InitialDirectory = Application.StartupPath & "\BusinessCards\"
        myDialog.RestoreDirectory = True
        ' With OverwritePrompt, the dialog asks for confirmation before an existing file is
        ' replaced.
        myDialog.OverwritePrompt = True
        ' With AddExtension and DefaultExt, a name typed without an extension is saved with ".abc"
        ' added.
        myDialog.AddExtension = True
        myDialog.DefaultExt = "abc"
        myDialog.Filter = "BRITEREX Business Cards (*.abc)|*.abc"

        If myDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            BusinessCardDesigner.SaveBusinessCardToFile(myDialog.FileName)

            If myDialog.FileName = "" Then Exit Sub
            currentFileName = myDialog.FileName

            ' The recent-files collection receives the toolbar manager so it can update the
            ' toolbar's recent-file entries.
            myRecentFileCollection.AddRecentFile(myDialog.FileName, toolbarManager)

            Me.Text = "BRITEREX Business Card Creator - " & currentFileName

        End If
    End Sub


    ''' <summary>
    ''' Renders the card to a bitmap at the resolution chosen in the dialog. It then writes the
    ''' bitmap in the chosen image format.
    ''' </summary>
    Private Sub mnuFileSaveAsGraphic_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        Dim myDialog As New SaveAsGraphicDialog
        Dim myBitmap As Bitmap

        myDialog.StartPosition = FormStartPosition.CenterScreen
        If myDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The card is rendered only after the dialog returns OK, at the resolution the user
            ' picked.
            myBitmap = BusinessCardDesigner.CardAsBitmap(myDialog.Resolution, False)
            If Not (myDialog.Filename = "") Then
                myBitmap.Save(myDialog.Filename, myDialog.SelectedImageFormat)
            End If
            ' The bitmap is disposed even when no file name was given, so its GDI+ memory is
            ' released on both paths.
            myBitmap.Dispose()
        End If
    End Sub

#Region "Printing"

    ''' <summary>
    ''' Page setup is handled by the properties panel, which changes the designer's current page
    ''' layout.
    ''' </summary>
    Private Sub mnuFilePageSetup_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        Properties.ChangePageLayout()
    End Sub

    ''' <summary>
    ''' Switches to the Preview tab. It first resets the state that printDocument_PrintPage reads.
    ''' </summary>
    Private Sub mnuFilePrintPreview_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        ' PrintPage draws at the layout margins in preview mode and subtracts the printer's hard
        ' margins otherwise. The flag must be set before rendering starts.
        inPrintPreviewMode = True
        ' cardPrintIndex counts card slots across pages. A stale value from an earlier print would
        ' shift which slots get a card, or end the preview early.
        cardPrintIndex = 0

        tbMain.Tabs.Item("Preview").Visible = True
        tbMain.Tabs.Item("Preview").Selected = True
    End Sub

    ''' <summary>
    ''' Shows the print dialog for the current layout and copies the chosen printer, start card and
    ''' count into the form's controls. It then prints.
    ''' </summary>
    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        Dim myDialog As New PrintDialog

        myDialog.ShowDialog(BusinessCardDesigner.CurrentPageLayout)
        ' The result is read from the dialog's DialogResult property after ShowDialog returns, not
        ' from ShowDialog's return value.
        If myDialog.DialogResult = Windows.Forms.DialogResult.OK Then
            inPrintPreviewMode = False
            ' The chosen values go into the form's controls because printDocument_PrintPage reads
            ' the start card and count from txtStartCard and txtNumberOfCards.
            cmbInstalledPrinters.Text = myDialog.SelectedPrinter
            txtStartCard.Text = myDialog.StartCard.ToString
            txtNumberOfCards.Text = myDialog.NumberOfCards.ToString
            PrintCards()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Prints only card outlines for one sheet so the user can check printer alignment. Afterwards
    ''' the start card and count controls get back the values they held before.
    ''' </summary>
    Private Sub mnuFilePrintOutlineTestPage_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        Dim numberOfCards As Integer
        Dim startOfCards As Integer

        Dim myDialog As New PrintDialog
        myDialog.ShowDialog(BusinessCardDesigner.CurrentPageLayout)
        If myDialog.DialogResult = Windows.Forms.DialogResult.OK Then
            inPrintPreviewMode = False

            cmbInstalledPrinters.Text = myDialog.SelectedPrinter

            ' The current count and start are saved so they can be restored once the test page has
            ' printed.
            numberOfCards = CInt(txtNumberOfCards.Value)
            startOfCards = CInt(txtStartCard.Value)

            txtStartCard.Value = myDialog.StartCard.ToString
            ' The count is clamped to the slots left on one sheet from the start card. With 2
            ' across and 5 down and start card 3, a count of 25 becomes 8.
            If numberOfCards <= (BusinessCardDesigner.CurrentPageLayout.NumberAcross * BusinessCardDesigner.CurrentPageLayout.NumberDown - myDialog.StartCard + 1) Then
                txtNumberOfCards.Value = numberOfCards
            Else
                txtNumberOfCards.Value = BusinessCardDesigner.CurrentPageLayout.NumberAcross * BusinessCardDesigner.CurrentPageLayout.NumberDown - myDialog.StartCard + 1
            End If

            ' Slot counting restarts at the first slot of the page so the start card lines up with
            ' the right position.
            cardPrintIndex = 0

            ' _printCardBitmap is shared with printDocument_PrintPage. The old bitmap is disposed
            ' before the outline bitmap replaces it.
            If Not _printCardBitmap Is Nothing Then _printCardBitmap.Dispose()

            ' PrintPage draws whatever bitmap is in this field. Here that is the outline image,
            ' not the full card.
            _printCardBitmap = BusinessCardDesigner.CardOutlineBitmap

            Try
                ' Mono's PrinterName throws a NullReferenceException for a name that is not installed.
                If Not cmbInstalledPrinters.IsItemInList(cmbInstalledPrinters.Text) Then Throw New InvalidPrinterException(printDocument.PrinterSettings)
                printDocument.PrinterSettings.PrinterName = cmbInstalledPrinters.Text
                printDocument.Print()
                ' The printer name is saved as the default only after Print returns without an
                ' exception.
                TheXmlSettings.SaveSetting("BRITEREX Business Card Creator", "Application Settings", "defaultprinter", cmbInstalledPrinters.Text)
            Catch ex As InvalidPrinterException
                ' Print is skipped for an invalid printer, but the control values are still
                ' restored below.
                MessageBox.Show("Please select a valid printer. Make sure that you select a printer from the list and that you do not choose a special printer like a FAX or Image Printer.", "Invalid printer chosen", MessageBoxButtons.OK)
            End Try

            ' The user's print range is restored, so the test page does not change what a normal
            ' Print uses.
            txtNumberOfCards.Value = numberOfCards
            txtStartCard.Value = startOfCards
        Else
            Exit Sub
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Closes the application right away. This handler does not check whether the card has unsaved
    ''' changes.
    ''' </summary>
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        Application.Exit()
    End Sub

#End Region

#End Region                 'End Menus

#Region "Business Card Events"
#Region "Selection Changed Event"
    ''' <summary>
    ''' Runs when the designer's selection changes. The properties panel shows the new selection,
    ''' and menu and toolbar items are enabled or disabled to match it.
    ''' </summary>
    Private Sub BusinessCardDesigner_SelectionChanged(ByVal sender As Object, ByVal evtArgs As BusinessCardDesigner.SelectionChangedEventArgs) Handles BusinessCardDesigner.SelectionChanged
        Properties.ShowPropertiesOnNodeSelect(evtArgs)
        EnableMenuAndToolbarItems()
    End Sub
#End Region

#End Region                 'End BusinessCardDesigner Events

#Region "Edit Menu"
    ''' <summary>
    ''' Undo and Redo can change properties of the selected object, so the properties panel is
    ''' refreshed before menu states are updated.
    ''' </summary>
    Private Sub mnuEditUndo_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        BusinessCardDesigner.Undo()
        Properties.RefreshProperties()
        EnableMenuAndToolbarItems()
    End Sub

    Private Sub mnuEditRedo_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        BusinessCardDesigner.Redo()
        Properties.RefreshProperties()
        EnableMenuAndToolbarItems()
    End Sub

    ''' <summary>
    ''' Clipboard and selection commands change what can be pasted, deleted or cut, so menu and
    ''' toolbar states are refreshed after each one.
    ''' </summary>
    Private Sub mnuEditCut_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        BusinessCardDesigner.Cut()
        EnableMenuAndToolbarItems()
    End Sub

    Private Sub mnuEditCopy_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        BusinessCardDesigner.Copy()
        EnableMenuAndToolbarItems()
    End Sub

    Private Sub mnuEditPaste_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        BusinessCardDesigner.Paste()
        EnableMenuAndToolbarItems()
    End Sub

    Private Sub mnuEditDelete_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        BusinessCardDesigner.Delete()
        EnableMenuAndToolbarItems()
    End Sub

    Private Sub mnuEditSelectAll_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        BusinessCardDesigner.SelectAll()
        EnableMenuAndToolbarItems()
    End Sub
#End Region

#Region "Format Menu"
    ''' <summary>
    ''' Ordering, sizing and alignment commands act on the designer's current selection. These
    ''' handlers refresh neither the properties panel nor menu states.
    ''' </summary>
    Private Sub mnuFormatSendToBack_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        BusinessCardDesigner.DoSendToBack()
    End Sub

    Private Sub mnuFormatSendBackward_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        BusinessCardDesigner.DoSendBackward()
    End Sub

    Private Sub mnuFormatBringForward_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        BusinessCardDesigner.DoBringForward()
    End Sub

    Private Sub mnuFormatBringToFront_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        BusinessCardDesigner.DoBringToFront()
    End Sub

    Private Sub mnuFormatSameWidth_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        BusinessCardDesigner.SameWidth()
    End Sub

    Private Sub mnuFormatSameHeight_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        BusinessCardDesigner.SameHeight()
    End Sub

    Private Sub mnuFormatSameSize_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        BusinessCardDesigner.SameSize()
    End Sub

    Private Sub mnuFormatAlignLefts_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        BusinessCardDesigner.AlignLefts()
    End Sub

    Private Sub mnuFormatAlignCenters_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        BusinessCardDesigner.AlignCenters()
    End Sub

    Private Sub mnuFormatAlignRights_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        BusinessCardDesigner.AlignRights()
    End Sub

    Private Sub mnuFormatAlignTops_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        BusinessCardDesigner.AlignTops()
    End Sub

    Private Sub mnuFormatAlignMiddles_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        BusinessCardDesigner.AlignMiddles()
    End Sub

    Private Sub mnuFormatAlignBottoms_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        BusinessCardDesigner.AlignBottoms()
    End Sub
#End Region

#Region "Tools Menu"
    ''' <summary>
    ''' Flip and rotate commands act on the designer's current selection. These handlers refresh
    ''' neither the properties panel nor menu states.
    ''' </summary>
    Private Sub mnuToolsFlipHorizontal_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        BusinessCardDesigner.FlipHorizontal()
    End Sub

    Private Sub mnuToolsFlipVertical_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        BusinessCardDesigner.FlipVertical()
    End Sub

    Private Sub mnuToolsRotateRight_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        BusinessCardDesigner.RotateRight()
    End Sub

    Private Sub mnuToolsRotateLeft_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        BusinessCardDesigner.RotateLeft()
    End Sub
#End Region

#Region "printCardVersion1Functions"

    ''' <summary>
    ''' Draws one sheet as a grid of NumberDown rows by NumberAcross columns. cardPrintIndex is
    ''' incremented once per slot and carries across pages. A slot gets _printCardBitmap only when
    ''' its index falls in the range from the start card through start plus count minus one. For
    ''' example, with 2 across, 5 down, start 3 and count 12, page one draws slots 3 to 10. Page two
    ''' draws slots 11 to 14 and then stops.
    ''' </summary>
    Private Sub printDocument_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles printDocument.PrintPage
        Dim horizontalCounter As Integer
        Dim verticalCounter As Integer

        Dim currentY As Single
        Dim currentX As Single

        Dim initialX As Single
        Dim initialY As Single

        Dim myPrinterBounds As PrinterBounds

        ' Hard margins are needed only when printing to a real printer. In preview mode
        ' myPrinterBounds is left unset and is not read below.
        If Not inPrintPreviewMode Then myPrinterBounds = New PrinterBounds(e)

        ' The page unit is set to the layout's unit so margins, card sizes and spacings can be
        ' used directly as drawing coordinates. Any other unit value leaves PageUnit unchanged.
        Select Case BusinessCardDesigner.CurrentPageLayout.MeasurementUnit
            Case PageLayout.MeasurementUnitValue.Inch
                e.Graphics.PageUnit = GraphicsUnit.Inch
            Case PageLayout.MeasurementUnitValue.Millimeter
                e.Graphics.PageUnit = GraphicsUnit.Millimeter
        End Select

        ' On a real printer the drawing origin sits at the edge of the printable area, not the
        ' paper edge. The hard margin is converted from pixels to the page unit and subtracted
        ' from the layout margin. For example, a 0.5 inch margin with a hard margin of 30 at 600
        ' DPI gives 0.5 - 0.05 = 0.45 inch.
        If Not inPrintPreviewMode Then
            Select Case BusinessCardDesigner.CurrentPageLayout.MeasurementUnit
                Case PageLayout.MeasurementUnitValue.Inch
                    initialX = BusinessCardDesigner.CurrentPageLayout.LeftMargin - myPrinterBounds.HardMarginLeft / e.Graphics.DpiX
                    initialY = BusinessCardDesigner.CurrentPageLayout.TopMargin - myPrinterBounds.HardMarginTop / e.Graphics.DpiY
                Case PageLayout.MeasurementUnitValue.Millimeter
                    ' For millimetres, the pixel margin is first divided by DPI to get inches and
                    ' then multiplied by 25.4.
                    initialX = BusinessCardDesigner.CurrentPageLayout.LeftMargin - (myPrinterBounds.HardMarginLeft / e.Graphics.DpiX) * 25.4F
                    initialY = BusinessCardDesigner.CurrentPageLayout.TopMargin - (myPrinterBounds.HardMarginTop / e.Graphics.DpiY) * 25.4F
            End Select
        Else
            ' In preview the layout margins are used unchanged, with no hard-margin offset.
            initialX = BusinessCardDesigner.CurrentPageLayout.LeftMargin
            initialY = BusinessCardDesigner.CurrentPageLayout.TopMargin
        End If

        currentY = initialY
        currentX = initialX

        ' Rows run top to bottom and columns left to right, so slots are numbered across each row
        ' first.
        For verticalCounter = 1 To BusinessCardDesigner.CurrentPageLayout.NumberDown
            For horizontalCounter = 1 To BusinessCardDesigner.CurrentPageLayout.NumberAcross
                ' The slot counter advances for empty slots too, so the start card keeps its
                ' position on the sheet.
                cardPrintIndex = cardPrintIndex + 1
                If (cardPrintIndex >= CInt(txtStartCard.Value)) And (cardPrintIndex <= (CInt(txtStartCard.Value) + CInt(txtNumberOfCards.Value) - 1)) Then
                    ' The card's size is passed as well: libgdiplus (Mono) does not size an image
                    ' by its resolution, and the bitmap is the card's size anyway.
                    e.Graphics.DrawImage(_printCardBitmap, currentX, currentY, BusinessCardDesigner.CurrentPageLayout.CardWidth, BusinessCardDesigner.CurrentPageLayout.CardHeight)
                End If

                ' Each column moves right by one card width plus the horizontal spacing. This
                ' happens whether or not the slot was drawn.
                currentX = currentX + BusinessCardDesigner.CurrentPageLayout.CardWidth + BusinessCardDesigner.CurrentPageLayout.HorizontalSpacing
            Next

            ' After a row, y moves down by one card height plus the vertical spacing, and x goes
            ' back to the left margin.
            currentY = currentY + BusinessCardDesigner.CurrentPageLayout.CardHeight + BusinessCardDesigner.CurrentPageLayout.VerticalSpacing
            currentX = initialX

        Next

        ' Another page follows while the last slot in the range has not been reached. Preview
        ' stops once MAX_PREVIEW_CARDS slots have been counted.
        If inPrintPreviewMode Then
            If cardPrintIndex >= GlobalDefinitions.MAX_PREVIEW_CARDS Then
                e.HasMorePages = False
            Else
                If cardPrintIndex < (CInt(txtStartCard.Value) + CInt(txtNumberOfCards.Value) - 1) Then
                    e.HasMorePages = True
                Else
                    e.HasMorePages = False
                End If
            End If
        Else
            ' Printing continues until the slot counter reaches start plus count minus one. For
            ' example, with start 3 and count 12, pages go on until slot 14 has been passed.
            If cardPrintIndex < (CInt(txtStartCard.Value) + CInt(txtNumberOfCards.Value) - 1) Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs before each page. It applies the layout's orientation and paper size so the sheet
    ''' matches the grid drawn by PrintPage.
    ''' </summary>
    Private Sub printDocument_QueryPageSettings(ByVal sender As Object, ByVal e As System.Drawing.Printing.QueryPageSettingsEventArgs) Handles printDocument.QueryPageSettings
        Select Case BusinessCardDesigner.CurrentPageLayout.Orientation
            Case PageLayout.OrientationValue.Portrait
                e.PageSettings.Landscape = False
            Case PageLayout.OrientationValue.Landscape
                e.PageSettings.Landscape = True
        End Select

        ' Only Letter and A4 are mapped, to the form's prepared PaperSize fields. Other paper
        ' types leave the page's paper size unchanged.
        Select Case BusinessCardDesigner.CurrentPageLayout.PaperType
            Case PageLayout.PaperTypeValue.Letter
                e.PageSettings.PaperSize = letterPaperSize
            Case PageLayout.PaperTypeValue.A4
                e.PageSettings.PaperSize = a4PaperSize
        End Select

    End Sub

#End Region
#Region "Page Layout Toolbar"
    ''' <summary>
    ''' Applies the predefined layout picked by manufacturer and stock in the two toolbar combo
    ''' boxes. It then refreshes the print preview so the new grid shows.
    ''' </summary>
    Private Sub changeCardLayout_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        Dim selectedManufacturer As String
        Dim selectedStock As String
        Dim newPageLayout As PageLayout

        selectedManufacturer = CType(toolbarManager.Tools("Select Manufacturer"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).Value
        selectedStock = CType(toolbarManager.Tools("Select Card Layout"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).Value
        ' The layout is looked up by the two combo values. Those values are the same strings that
        ' selectManufacturer_ValueChanged put into the stock list.
        newPageLayout = BusinessCardDesigner.PredefinedPageLayouts.GetPageLayout(selectedManufacturer, selectedStock)

        SetPageLayout(newPageLayout)
        RefreshPrintPreview()
    End Sub

    ''' <summary>
    ''' A stock has been chosen, so the Change Card Layout button can now apply it.
    ''' </summary>
    Private Sub selectCardLayout_ValueChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolEventArgs)
        toolbarManager.Tools("Change Card Layout").SharedProps.Enabled = True
    End Sub

    ''' <summary>
    ''' Refills the stock combo with the stocks for the chosen manufacturer. The apply button stays
    ''' disabled until a stock is selected again.
    ''' </summary>
    Private Sub selectManufacturer_ValueChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolEventArgs)
        Dim i As Integer
        Dim allStocksForManufacturer() As String
        Dim myTool As Infragistics.Win.UltraWinToolbars.ComboBoxTool

        ' Disabling the button first stops a layout from being applied with a stock from the
        ' previous manufacturer.
        toolbarManager.Tools("Change Card Layout").SharedProps.Enabled = False

        myTool = CType(toolbarManager.Tools("Select Manufacturer"), Infragistics.Win.UltraWinToolbars.ComboBoxTool)
        allStocksForManufacturer = BusinessCardDesigner.PredefinedPageLayouts.GetCardStocksForManufacturer(CType(myTool.Value, String))

        myTool = CType(toolbarManager.Tools("Select Card Layout"), Infragistics.Win.UltraWinToolbars.ComboBoxTool)
        ' The old stock entries are cleared so stocks from different manufacturers never mix.
        myTool.ValueList.ValueListItems.Clear()
        ' Each stock string is used as both the item's value and its display text. An empty array
        ' has an upper bound of -1, so no items are added.
        For i = 0 To allStocksForManufacturer.GetUpperBound(0)
            myTool.ValueList.ValueListItems.Add(allStocksForManufacturer(i), allStocksForManufacturer(i))
        Next
    End Sub
#End Region

#Region "Status Bar Help"
    ''' <summary>
    ''' Shows a help line in the first status bar panel for the tool under the pointer, chosen by
    ''' matching the tool's key string. A key with no case clears the panel so earlier text does not
    ''' stay.
    ''' </summary>
    Private Sub showStatusHelp(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolEventArgs)
        Select Case e.Tool.Key
            Case "New"
                statusBar.Panels(0).Text = "Create a new business card based on the currently selected Card Stock."
            Case "Open"
                statusBar.Panels(0).Text = "Open a previously saved business card."
            Case "Business Card Wizard"
                statusBar.Panels(0).Text = "Create a new business card using the Business Card Wizard."
            Case "Save"
                statusBar.Panels(0).Text = "Save current Business Card."
            Case "Save As"
                statusBar.Panels(0).Text = "Save current Business Card under a different name."
            Case "Save As Graphic"
                statusBar.Panels(0).Text = "Save current Business Card to a graphics file. You can email this or take it to a print shop."
            Case "Page Setup"
                statusBar.Panels(0).Text = "Select a different Card Stock to print on."
            Case "Print Preview"
                statusBar.Panels(0).Text = "Preview onscreen how the Business Cards will look once printed."
            Case "Print"
                statusBar.Panels(0).Text = "Print your Business Card."
            Case "Print outline Test Page"
                statusBar.Panels(0).Text = "Print just the outlines of your Business Card. Use this to test your printer alignment."
            Case "Exit"
                statusBar.Panels(0).Text = "Exit this application."
            Case "Undo"
                statusBar.Panels(0).Text = "Undo your last action."
            Case "Redo"
                statusBar.Panels(0).Text = "Redo the last undone action."
            Case "Cut"
                statusBar.Panels(0).Text = "Cut out the selected object(s) from the Business Card."
            Case "Copy"
                statusBar.Panels(0).Text = "Copy the selected object(s) to the Clipboard."
            Case "Paste"
                statusBar.Panels(0).Text = "Paste the contents of the Clipboard into your Business Card."
            Case "Delete"
                statusBar.Panels(0).Text = "Delete the selected object(s) from the Business Card."
            Case "Select All"
                statusBar.Panels(0).Text = "Select all object(s) in the Business Card."
            Case "Send to Back"
                statusBar.Panels(0).Text = "Move the selected object(s) so that they appear behind all other objects."
            Case "Send Backward"
                statusBar.Panels(0).Text = "Move the selected object(s) one step behind."
            Case "Bring to Front"
                statusBar.Panels(0).Text = "Move the selected object(s) so that they appear in front of all other objects."
            Case "Bring Forward"
                statusBar.Panels(0).Text = "Move the selected object(s) one step front."
            Case "Same Width"
                statusBar.Panels(0).Text = "Make all selected object(s) the same width."
            Case "Same Height"
                statusBar.Panels(0).Text = "Make all selected object(s) the same height."
            Case "Same Size"
                statusBar.Panels(0).Text = "Make all selected object(s) the same size."
            Case "Align Lefts"
                statusBar.Panels(0).Text = "Align the left edges of all selected object(s)."
            Case "Align Centers"
                statusBar.Panels(0).Text = "Align the horizontal centers of all selected object(s)."
            Case "Align Rights"
                statusBar.Panels(0).Text = "Align the right edges of all selected object(s)."
            Case "Align Tops"
                statusBar.Panels(0).Text = "Align the top edges of all selected object(s)."
            Case "Align Middles"
                statusBar.Panels(0).Text = "Align the vertical centers of all selected object(s)."
            Case "Align Bottoms"
                statusBar.Panels(0).Text = "Align the bottom edges of all selected object(s)."
            Case "Flip Horizontal"
                statusBar.Panels(0).Text = "Flip all selected object(s) on a horizontal axis."
            Case "Flip Vertical"
                statusBar.Panels(0).Text = "Flip all selected object(s) on a vertical axis."
            Case "Rotate Right"
                statusBar.Panels(0).Text = "Rotate all selected object(s) 90 degrees right."
            Case "Rotate Left"
                statusBar.Panels(0).Text = "Rotate all selected object(s) 90 degrees left."
            Case "Contents"
                statusBar.Panels(0).Text = "Open up the Help file."
            Case "BRITEREX Business Card Creator Home Page"
                statusBar.Panels(0).Text = "Visit the BRITEREX Business Card Creator website."
            Case "BRITEREX Software Home Page"
                statusBar.Panels(0).Text = "Visit BRITEREX Software's website."
            Case "Technical Support"
                statusBar.Panels(0).Text = "Get technical support."
            Case "Send Feedback to BRITEREX"
                statusBar.Panels(0).Text = "Request a new feature or just send us your comments and suggestions."
            Case "About"
                statusBar.Panels(0).Text = "Information about this program, including version number."
            Case Else
                'case for tools without status bar message (ie. Help|Home Pages menu header tool)
                statusBar.Panels(0).Text = ""
        End Select

    End Sub
#End Region

#Region "Help Menu Events"
    Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        ' The compiled help file is expected in the application's startup folder.
        Help.ShowHelp(Me, Application.StartupPath & "\ABCC.chm")
    End Sub

    Private Sub mnuHelpBRITEREXBusinessCardCreatorHomePage_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        ' xdg-open passes the address to the desktop's default handler, which opens it in the
        ' user's browser.
        System.Diagnostics.Process.Start("xdg-open", "http://www.cardcreatorvendor.example/windows/businesscardsoftware.html")
    End Sub

    Private Sub mnuHelpBRITEREXSoftwareHomePage_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        System.Diagnostics.Process.Start("xdg-open", "http://www.cardcreatorvendor.example")
    End Sub

    Private Sub mnuHelpTechnicalSupport_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        System.Diagnostics.Process.Start("xdg-open", "http://www.cardcreatorvendor.example/contact.php")
    End Sub


    ''' <summary>
    ''' The feedback form is shown modally, so this handler returns only after the user closes it.
    ''' </summary>
    Private Sub mnuHelpSendFeedbackToBRITEREX_Click(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        Dim feedbackForm As FeedbackForm
        feedbackForm = New FeedbackForm
        feedbackForm.ShowDialog()
        feedbackForm = Nothing
    End Sub

    ''' <summary>
    ''' The About form is shown modally and blocks the main form until it is closed.
    ''' </summary>
    Private Sub mnuHelpAbout_Click(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        Dim myAboutForm As AboutForm
        myAboutForm = New AboutForm
        myAboutForm.ShowDialog()
        myAboutForm = Nothing
    End Sub
#End Region

End Class
