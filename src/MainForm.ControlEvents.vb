#Region "Imports Statements"

Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports Infragistics.Win.Printing
Imports System.IO.FileInfo
Imports System.IO
Imports System.Math
Imports Infragistics.Win

#End Region

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region "Member Variables"

#End Region

#Region "Properties Control Events"

    '=============================================================================================================
    '   Event Name in Properties Form   : CardPropertyChanged
    '   Event Name in Main Form         : Properties_CardPropertyChanged
    '   Purpose                         : This Method handles the event thrown by the PropertiesControl class when
    '                                     the properties for a Business Card changes
    '=============================================================================================================
    Private Sub Properties_CardPropertyChanged(ByVal sender As System.Object, ByVal e As BusinessCardVersion3.CardPropertiesControl.CardPropertyChangedEventArgs) Handles Properties.CardPropertyChanged

        'Take the Card properties returned by the Properties object and put them into the Card's properties
        BusinessCardDesigner.SetBackgroundImage(e.CardProperties.BackgroundImage)

        EnableMenuAndToolbarItems()

        'Refresh the Print Preview to acurately shown the changes on the Preview window
        RefreshPrintPreview()

    End Sub

    '=============================================================================================================
    '   Event Name in Properties Form   : NodePropertyChanged
    '   Event Name in Main Form         : Properties_NodePropertyChanged
    '   Purpose                         : This Method handles the event thrown by the PropertiesControl class when
    '                                     the properties for a Node changes
    '=============================================================================================================
    Private Sub Properties_NodePropertyChanged(ByVal sender As System.Object, ByVal e As BusinessCardVersion3.PropertiesControl.PropertyChangedEventArgs) Handles Properties.NodePropertyChanged

        'Change the selected Node's properties to reflect the changes in the Properties Form
        BusinessCardDesigner.ChangeNodeProperty(e)

        'Enable Menu and Toolbar items according to the change in the selected Node
        EnableMenuAndToolbarItems()
    End Sub
#End Region

#Region "Tab Control Events"
    ''Refresh the Print Preview when the user selects the Preview tab
    Private Sub tbMain_SelectedTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles tbMain.SelectedTabChanged
        ' This key must match the tab key used in PrintCards to select the Preview tab.
        If e.Tab.Key = "Preview" Then

            RefreshPrintPreview()
        End If
    End Sub

#End Region

#Region "Methods and Events for SymbolPaletteControl"
    ''' <summary>
    ''' Rebuilds the preview from a fresh 96 dpi bitmap of the card. The old bitmap is disposed
    ''' first because it holds GDI resources.
    ''' </summary>
    Private Sub RefreshPrintPreview()

        ' The card counter goes back to zero before the document is rendered again.
        cardPrintIndex = 0
        If Not _printCardBitmap Is Nothing Then _printCardBitmap.Dispose()

        _printCardBitmap = BusinessCardDesigner.CardAsBitmap(GlobalDefinitions.SCREEN_DPI, True)

        ' InvalidatePreview discards the pages already generated. Without it, Refresh would
        ' repaint the old pages.
        printPreview.InvalidatePreview()
        printPreview.Document = printDocument
        printPreview.Refresh()

    End Sub


    Private Sub ObjectToolbox_ShapeDoubleClicked(ByVal sender As Object, ByVal e As BusinessCardVersion3.SymbolPaletteControl.ShapeDoubleClickedEventArgs) Handles ObjectToolbox.ShapeDoubleClicked
        BusinessCardDesigner.InsertSymbolAtCenter(e.Symbol)

        EnableMenuAndToolbarItems()
    End Sub
#End Region

    Private Sub txtStartCard_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStartCard.KeyPress
        ' Chr(13) is Enter, so the new value is applied without leaving the field. The edit-mode
        ' exit handler covers leaving it.
        If e.KeyChar = Chr(13) Then
            cardPrintIndex = 0
            RefreshPrintPreview()
        End If
    End Sub

    Private Sub txtNumberOfCards_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumberOfCards.KeyPress
        If e.KeyChar = Chr(13) Then
            cardPrintIndex = 0
            RefreshPrintPreview()
        End If
    End Sub

    Private Sub txtNumberOfCards_AfterExitEditMode(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumberOfCards.AfterExitEditMode
        'Handle the refresh of Print Preview if the Number of Business Cards to be printed is changed
        cardPrintIndex = 0
        RefreshPrintPreview()
    End Sub

    Private Sub txtStartCard_AfterExitEditMode(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStartCard.AfterExitEditMode
        'Handle the refresh of Print Preview if the starting position of the Card is changed
        cardPrintIndex = 0
        RefreshPrintPreview()
    End Sub

#Region "Methods and Events For PersonalInformationControl Control"

    Private Sub ObjectToolbox_InformationNodeDoubleClicked(ByVal sender As Object, ByVal e As BusinessCardVersion3.PersonalInformationControl.InformationNodeDoubleClickedEventArgs) Handles ObjectToolbox.InformationNodeDoubleClicked
        'Insert the Personal Information into the Business Card corresponding to the selected node in Personal Information Control
        BusinessCardDesigner.InsertTextNodeAtCenter(e.Node)

        EnableMenuAndToolbarItems()

    End Sub
#End Region

    ''' <summary>
    ''' Asks before closing only when the card has unsaved changes. Answering No cancels the close,
    ''' and the window settings below are still written either way.
    ''' </summary>
    Private Sub MainForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'Check if the current Business Card has been modified. If so, notify the user.
        If BusinessCardDesigner.IsCardModified Then
            ' Button2 (No) is the default, so pressing Enter keeps the form open rather than
            ' discarding changes.
            If MessageBox.Show("Your Business Card was modified since you last saved it. Do you want to quit without saving?", "Quit without saving?", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            End If
        End If


        'save the window status on exit
        If Me.WindowState = FormWindowState.Minimized Then
            TheXmlSettings.SaveSetting("BRITEREX Business Card Creator", "Application Settings", "windowstate", CInt(FormWindowState.Normal))
        Else
            TheXmlSettings.SaveSetting("BRITEREX Business Card Creator", "Application Settings", "windowstate", CInt(Me.WindowState))
            TheXmlSettings.SaveSetting("BRITEREX Business Card Creator", "Application Settings", "windowx", Me.Left)
            TheXmlSettings.SaveSetting("BRITEREX Business Card Creator", "Application Settings", "windowy", Me.Top)

        End If

    End Sub

#Region "BusinessCardDesigner Events"
    Private Sub BusinessCardDesigner_TextNodeTextChanged(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Diagram.PropertyEventArgs) Handles BusinessCardDesigner.TextNodeTextChanged
        'Whenever a text node in the Business Card changes, update the PropertiesControl with the appropriate properties for the new text 
        Properties.ShowPropertiesOnTextNodeTextChange(e)

        'Enable Menu and Toolbar items according to the change in the selected Node
        EnableMenuAndToolbarItems()
    End Sub


#End Region

#Region "Printing and Print Preview Code"

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        PrintCards()
    End Sub

    ''' <summary>
    ''' Validates the printer before touching the cached bitmap, so an early exit leaves the preview
    ''' bitmap in place.
    ''' </summary>
    Private Sub PrintCards()
        MessageBox.Show("You are using the Evaluation Version. The Business Cards printed using this feature will be watermarked. Please consider purchasing our software to remove all feature and time limitations.", "EVALUTATION VERSION - Business Cards will be watermarked.", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        inPrintPreviewMode = False
        'Make sure a printer is selected
        If cmbInstalledPrinters.Text = "" Then
            ' The Preview tab is brought forward so the printer list it focuses can be seen and
            ' picked from.
            tbMain.Tabs("Preview").Selected = True
            cmbInstalledPrinters.Focus()
            MessageBox.Show("Please select a printer to print your Business Cards to.", "Select a printer", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
            Exit Sub
        ElseIf Not cmbInstalledPrinters.IsItemInList(cmbInstalledPrinters.Text) Then
            'You have not chosen the printer from the list.
            MessageBox.Show("Please select a printer from the list to print your Business Cards to.", "Select a printer from list", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
            Exit Sub
        Else
            ' PrinterName must be set before the resolution is read below, since the resolution
            ' comes from this printer's default page settings.
            printDocument.PrinterSettings.PrinterName = cmbInstalledPrinters.Text
        End If

        ' The preview bitmap is released before a printer-resolution one replaces it. If rendering
        ' throws, the field still holds the disposed image.
        If Not _printCardBitmap Is Nothing Then _printCardBitmap.Dispose()
        Try
            ' Renders at the printer's horizontal DPI with the preview flag off. A 600 dpi printer
            ' gets a 600 dpi card bitmap, while the preview uses 96.
            _printCardBitmap = BusinessCardDesigner.CardAsBitmap(printDocument.PrinterSettings.DefaultPageSettings.PrinterResolution.X, inPrintPreviewMode)

            cardPrintIndex = 0

            printDocument.Print()
            ' The printer is remembered as default only after Print returns without an
            ' InvalidPrinterException.
            TheXmlSettings.SaveSetting("BRITEREX Business Card Creator", "Application Settings", "defaultprinter", cmbInstalledPrinters.Text)
        Catch ex As InvalidPrinterException
            MessageBox.Show("Please select a valid printer. Make sure that you select a printer from the list and that you do not choose a special printer like a FAX or Image Printer.", "Invalid printer chosen", MessageBoxButtons.OK)
        End Try

    End Sub
#End Region

#Region "Methods to manage the Preview"

    Private Sub sbrZoom_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles sbrZoom.Scroll

        ' The bar takes the new value only after this event, so it is set here first.
        sbrZoom.Value = e.NewValue
        RefreshPreviewForZoom()

    End Sub

    ''' <summary>
    ''' Zooms out in steps of 25, clamped to the scroll bar minimum. For example, 30 with a minimum
    ''' of 10 gives 10 rather than 5.
    ''' </summary>
    Private Sub cmdZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoomOut.Click
        Dim newValue As Integer

        newValue = sbrZoom.Value
        newValue -= GlobalDefinitions.ZOOM_LARGE_CHANGE
        If newValue < sbrZoom.Minimum Then newValue = sbrZoom.Minimum
        sbrZoom.Value = newValue

        RefreshPreviewForZoom()

    End Sub

    ''' <summary>
    ''' Zooms in in steps of 25, clamped to the scroll bar maximum so setting Value cannot fall
    ''' outside its range.
    ''' </summary>
    Private Sub cmdZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoomIn.Click
        Dim newValue As Integer

        newValue = sbrZoom.Value
        newValue += GlobalDefinitions.ZOOM_LARGE_CHANGE
        If newValue > sbrZoom.Maximum Then newValue = sbrZoom.Maximum
        sbrZoom.Value = newValue

        RefreshPreviewForZoom()

    End Sub
    Private Sub cmdZoomActualSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoomActualSize.Click
        sbrZoom.Value = 100
        RefreshPreviewForZoom()
    End Sub

    Private Sub RefreshPreviewForZoom()
        ' VB's / gives a Double, so 150 becomes a zoom of 1.5 rather than being truncated to 1.
        printPreview.Settings.Zoom = sbrZoom.Value / 100
        cardPrintIndex = 0
        printPreview.Refresh()
        ' Shows the raw scroll value, for example "150%".
        txtZoomLevel.Text = sbrZoom.Value & "%"
        txtZoomLevel.Refresh()
    End Sub
#End Region


#Region "Ultrabar events and Methods"
    Private Sub toolbarManager_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles toolbarManager.ToolClick
        ' Only tools whose key starts with "recentfile" are recent-file entries. Their caption
        ' holds the file name to open.
        If e.Tool.Key.StartsWith("recentfile") Then

            'Check if the current card has been modified and is not saved. If so, notify the user.
            If BusinessCardDesigner.IsCardModified Then
                ' No is the default button, so Enter keeps the current unsaved card.
                If MessageBox.Show("You have not saved the current Business Card. Do you want to open a new Card without saving?", "Save Changes", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If

            If Not OpenBusinessCard(e.Tool.CaptionResolved) Then Exit Sub
            SetPageLayout(BusinessCardDesigner.CurrentPageLayout)
            currentFileName = e.Tool.CaptionResolved
            Me.Text = "BRITEREX Business Card Creator - " & currentFileName
        End If
    End Sub
#End Region


#Region "Methods to change the layout of the Business Card"
    Private Sub Properties_PageLayoutChanged(ByVal sender As Object, ByVal e As CardPropertiesControl.PageLayoutChangedEventArgs) Handles Properties.PageLayoutChanged
        SetPageLayout(e.NewPageLayout)
    End Sub

#End Region

    Private Overloads Sub MainForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub
End Class
