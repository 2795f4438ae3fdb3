Imports Syncfusion.Diagram
Imports Infragistics.Win.UltraWinToolbars
Imports System.IO
Imports Infragistics.Win
Imports System.Drawing.Printing

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Menu and Toolbar Event Handlers "
    ''' <summary>
    ''' Both branches show the drawing-tool tip first. The bitmap tool is the exception: it
    ''' inserts a picture at the card centre right away instead of arming a tool that waits for
    ''' a drag on the card.
    ''' </summary>
    Private Sub ObjectToolbox_ToolClicked(ByVal sender As Object, ByVal e As ToolboxControl.ToolClickEventArgs) Handles ObjectToolbox.ToolClicked
        'This will be called if one of the drawing tools has been clicked on.
        'Find out the clicked tool name
        If e.ToolName = "BitmapTool" Then
            'Activate the drawing tool command in the diagram
            Properties.ShowTipForDrawingTool(e.ToolName)
            BusinessCardDesigner.InsertPictureAtCenter()
        Else
            'Activate the drawing tool command in the diagram
            Properties.ShowTipForDrawingTool(e.ToolName)
            BusinessCardDesigner.ActivateTool(e.ToolName)
        End If
    End Sub

#End Region 'Menu and Toolbar Handlers

#Region " Form Load and Setup "
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set up to use a balloon tooltip for the print button.
        Dim infoAppear As New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo
        infoAppear.ToolTipText = "You are using the Evaluation Version. The Business Cards printed using this feature will be watermarked. Please consider purchasing our software to remove all feature and time limitations."
        Me.toolTipManager.SetUltraToolTip(cmdPrint, infoAppear)

        ' The modal notice blocks the rest of Load until it is closed, so it always comes
        ' before the wizard.
        Dim myDisclaimer As New BuyNowDialog
        myDisclaimer.ShowDialog()
        myDisclaimer.Dispose()

        'Set up the recent file collection
        myRecentFileCollection = New RecentFileCollection(toolbarManager)
        ' The collection must exist before SetupMenuHandlers and ShowBusinessCardWizard,
        ' because opening a file adds to it.
        myRecentFileCollection.RefreshRecentFilesPopup(toolbarManager)

        'Set up handlers
        SetupMenuHandlers()

        'Enable/disable the proper menu items
        EnableMenuAndToolbarItems()

        'Put up the Business Card Wizard
        ShowBusinessCardWizard(True)

        'Determine which papersize is letter and a4 and keep a copy of it
        Dim thePaperSize As PaperSize
        ' Every paper size whose name contains "letter" or starts with "a4" (case-insensitive)
        ' matches (not "RA4" or "SRA4"), and the last match in the printer's list wins. If nothing
        ' matches, the field stays Nothing.
        For Each thePaperSize In printDocument.PrinterSettings.PaperSizes
            If thePaperSize.PaperName.ToLower.IndexOf("letter") >= 0 Then
                letterPaperSize = thePaperSize
            End If
            If thePaperSize.PaperName.ToLower.IndexOf("a4") = 0 Then
                a4PaperSize = thePaperSize
            End If
        Next

        'Find the last selected printer from the settings file, if there is one.

        'Set up the printer list.
        Dim lastSelectedPrinter As String
        ' An empty default means no printer was saved. The empty check below stops that case
        ' from matching any printer.
        lastSelectedPrinter = GlobalDefinitions.TheXmlSettings.GetSetting("BRITEREX Business Card Creator", "Application Settings", "defaultprinter", "")
        Dim thePrinter As String
        Me.cmbInstalledPrinters.Items.Clear()
        For Each thePrinter In PrinterSettings.InstalledPrinters

            ' The saved printer is chosen only if it is still installed. Otherwise the combo
            ' text is left as it was.
            If lastSelectedPrinter <> "" And lastSelectedPrinter = thePrinter Then
                cmbInstalledPrinters.Text = lastSelectedPrinter
            End If
            cmbInstalledPrinters.Items.Add(thePrinter)

        Next

        'Set the window state
        Me.WindowState = CType(GlobalDefinitions.TheXmlSettings.GetSetting("BRITEREX Business Card Creator", "Application Settings", "windowstate", 0), FormWindowState)

        'Set the window position
        Dim windowX As Integer = GlobalDefinitions.TheXmlSettings.GetSetting("BRITEREX Business Card Creator", "Application Settings", "windowx", -1)
        ' -1 is the default meaning "no saved position". If either coordinate is missing, the
        ' window is centred instead.
        Dim windowY As Integer = GlobalDefinitions.TheXmlSettings.GetSetting("BRITEREX Business Card Creator", "Application Settings", "windowy", -1)
        If windowX = -1 Or windowY = -1 Then
            Me.StartPosition = FormStartPosition.CenterScreen
        Else
            ' Mono centres a CenterScreen form after Load, so the saved place needs Manual.
            Me.StartPosition = FormStartPosition.Manual
            Me.Left = windowX
            Me.Top = windowY
        End If


        'Find out whether or not we should display the quickstart.
        Dim desiredAction As String = GlobalDefinitions.TheXmlSettings.GetSetting("BRITEREX Business Card Creator", "Application Settings", "showquickstart", "yes")
        ' The quickstart is shown only while the setting is "yes". It is saved as "no" right
        ' after, so it opens once per settings file.
        If desiredAction = "yes" Then
            Help.ShowHelp(Me, "file:" & Application.StartupPath & "\ABCC.chm#xchm:/Quickstart_Guide.htm")
            GlobalDefinitions.TheXmlSettings.SaveSetting("BRITEREX Business Card Creator", "Application Settings", "showquickstart", "no")
        End If

        'Populate the pagelayout levels
        Properties.SetPredefinedPageLayouts(BusinessCardDesigner.PredefinedPageLayouts)
        'Setup the page layout used for the predefined cards layout


        SetupCardLayoutChooser()
    End Sub
    'Setup up the toolbar for choosing predefined types 
    Private Sub SetupCardLayoutChooser()
        'Disable the "Change Card Layout" Button
        toolbarManager.Tools("Change Card Layout").SharedProps.Enabled = False

        'Get the Combobox Tool
        Dim selectManufacturer As ComboBoxTool = CType(toolbarManager.Tools("Select Manufacturer"), ComboBoxTool)
        ' Each name is used as both the stored value and the display text. On an empty array
        ' GetUpperBound(0) is -1, so the loop adds nothing.
        Dim manufacturerNames() As String = BusinessCardDesigner.PredefinedPageLayouts.ManufacturerNames
        selectManufacturer.AutoComplete = True
        'Populate it with manufacturer names
        Dim i As Integer
        For i = 0 To manufacturerNames.GetUpperBound(0)
            selectManufacturer.ValueList.ValueListItems.Add(manufacturerNames(i), manufacturerNames(i))
        Next
    End Sub

#End Region 'Form Load and Setup

    'The name of the file currently being edited

    'The myRecentFileCollection keeps track of recent files, and
    'puts them on the toolbar/menu

    ''' <summary>
    ''' With allowExit True (the startup call), cancelling the wizard ends the application. With
    ''' False, cancelling returns and leaves the current card as it was.
    ''' </summary>
    Private Sub ShowBusinessCardWizard(ByVal allowExit As Boolean)
        Dim myDialog As New StartupWizardDialog
        If myDialog.ShowDialog = DialogResult.Cancel Then
            myDialog.Dispose()
            If allowExit Then
                Application.Exit()
            End If
            Return
        End If
        ' A Nothing layout means the wizard picked a file rather than a sheet layout. The
        ' layout then comes from the opened file, so SetPageLayout runs only after
        ' OpenBusinessCard.
        If myDialog.SelectedPageLayout Is Nothing Then
            ' A ".abct" file is opened as a starting point: currentFileName stays empty, so
            ' the card is not tied to that file. OpenBusinessCard also keeps it off the
            ' recent-file list.
            If myDialog.FileToLoad.EndsWith(".abct") Then
                currentFileName = ""
                OpenBusinessCard(myDialog.FileToLoad)
                SetPageLayout(Me.BusinessCardDesigner.CurrentPageLayout)
            Else
                Me.currentFileName = myDialog.FileToLoad
                OpenBusinessCard(Me.currentFileName)
                SetPageLayout(Me.BusinessCardDesigner.CurrentPageLayout)
            End If
        Else
            SetPageLayout(myDialog.SelectedPageLayout)
            Me.currentFileName = ""
            BusinessCardDesigner.CreateNewBusinessCard()
        End If
        ' Runs on every path that gets past Cancel, so a card that was just opened or created
        ' never starts out marked as changed.
        BusinessCardDesigner.SetModifiedFlag(False)
        myDialog.Dispose()
    End Sub
    ''' <summary>
    ''' On any exception the user sees a message and the method returns before the preview and
    ''' recent-file updates. A file that fails to open is never added to the recent list.
    ''' </summary>
    Private Function OpenBusinessCard(ByVal fileName As String) As Boolean
        Try
            BusinessCardDesigner.OpenBusinessCardFromFile(fileName)
        Catch
            MessageBox.Show("There was a problem opening the Business Card. Please check to make sure that this is an BRITEREX Business Card File.", "Unable to open Business Card", MessageBoxButtons.OK)
            Return False
        End Try
        'Put the background into the background preview
        Properties.SetCardBackgroundPreview(BusinessCardDesigner.BusinessCardBackground)

        'Make sure the "print preview" of the cards gets updated with the correct cards.
        RefreshPrintPreview()

        'Add the file to the recent file list
        If fileName.EndsWith(".abct") Then
            Return True
        End If
        myRecentFileCollection.AddRecentFile(fileName, toolbarManager)
        Return True

    End Function

    ''' <summary>
    ''' Both numeric limits come from the sheet grid. A layout 2 across and 5 down gives 10
    ''' cards by default, and the start card can be at most 10. The card count itself may go up
    ''' to 1000, so one print can span several sheets.
    ''' </summary>
    Private Sub SetPageLayout(ByVal pageLayoutToUse As PageLayout)
        'Put the desired pagelayout on the businesscarddesigner.
        BusinessCardDesigner.CurrentPageLayout = pageLayoutToUse

        'Let the  text boxes we have know, that the pagelayout has changed
        'Change the max values that the printing numbers are limited to.
        Me.txtNumberOfCards.MaxValue = GlobalDefinitions.MAX_PRINTABLE_CARDS
        Me.txtNumberOfCards.Value = pageLayoutToUse.NumberAcross * pageLayoutToUse.NumberDown
        Me.txtStartCard.MaxValue = pageLayoutToUse.NumberAcross * pageLayoutToUse.NumberDown


        'Let the Property window about the change.
        Properties.CardPropertiesControl.PropertyProductCode = pageLayoutToUse.ManufacturerName & "/" & pageLayoutToUse.ProductSKU
        Properties.CardPropertiesControl.PropertyProductDescription = pageLayoutToUse.CompleteDescription & "/" & pageLayoutToUse.PrinterType

    End Sub
    ''' <summary>
    ''' Called once during Load. Each of the first five tools mirrors the matching Can* flag on
    ''' the designer. The selection tools then follow the selected node count in three cases: 0,
    ''' exactly 1, and more than 1.
    ''' </summary>
    Private Sub EnableMenuAndToolbarItems()
        'This enables or disables menu and toolbar items.
        'Only enable them if it is appropriate for them to be active.

        'Normal Editing commands
        If Me.BusinessCardDesigner.CanUndo Then
            toolbarManager.Tools("Undo").SharedProps.Enabled = True
        Else
            toolbarManager.Tools("Undo").SharedProps.Enabled = False
        End If
        If BusinessCardDesigner.CanRedo Then
            toolbarManager.Tools("Redo").SharedProps.Enabled = True
        Else
            toolbarManager.Tools("Redo").SharedProps.Enabled = False
        End If
        If BusinessCardDesigner.CanCut Then
            toolbarManager.Tools("Cut").SharedProps.Enabled = True
        Else
            toolbarManager.Tools("Cut").SharedProps.Enabled = False
        End If

        If BusinessCardDesigner.CanCopy Then
            toolbarManager.Tools("Copy").SharedProps.Enabled = True
        Else
            toolbarManager.Tools("Copy").SharedProps.Enabled = False
        End If

        If BusinessCardDesigner.CanPaste Then
            toolbarManager.Tools("Paste").SharedProps.Enabled = True
        Else
            toolbarManager.Tools("Paste").SharedProps.Enabled = False
        End If

        'Commands that work with the selected nodes.
        'the selected nodes are the nodes selected in the bizdiagram
        If Me.BusinessCardDesigner.SelectedNodesCount = 0 Then
            toolbarManager.Tools("Delete").SharedProps.Enabled = False
            toolbarManager.Tools("Format").SharedProps.Enabled = False
            toolbarManager.Tools("Tools").SharedProps.Enabled = False
            'The "Send to back" meanings
            toolbarManager.Tools("Send To Back").SharedProps.Enabled = False
            toolbarManager.Tools("Send Backward").SharedProps.Enabled = False
            toolbarManager.Tools("Bring To Front").SharedProps.Enabled = False
            toolbarManager.Tools("Bring Forward").SharedProps.Enabled = False
            'The "Align" things
            toolbarManager.Tools("Align Lefts").SharedProps.Enabled = False
            toolbarManager.Tools("Align Centers").SharedProps.Enabled = False
            toolbarManager.Tools("Align Rights").SharedProps.Enabled = False
            toolbarManager.Tools("Align Tops").SharedProps.Enabled = False
            toolbarManager.Tools("Align Middles").SharedProps.Enabled = False
            toolbarManager.Tools("Align Bottoms").SharedProps.Enabled = False
            'The  "Set Same Size" things
            toolbarManager.Tools("Same Size").SharedProps.Enabled = False
            toolbarManager.Tools("Same Width").SharedProps.Enabled = False
            toolbarManager.Tools("Same Height").SharedProps.Enabled = False
            'The "Flip" and "rotate" things
            toolbarManager.Tools("Flip Vertical").SharedProps.Enabled = False
            toolbarManager.Tools("Flip Horizontal").SharedProps.Enabled = False
            toolbarManager.Tools("Rotate Left").SharedProps.Enabled = False
            toolbarManager.Tools("Rotate Right").SharedProps.Enabled = False

        End If

        'If there is ONE node selected...
        If Me.BusinessCardDesigner.SelectedNodesCount = 1 Then
            toolbarManager.Tools("Delete").SharedProps.Enabled = True
            toolbarManager.Tools("Format").SharedProps.Enabled = True
            toolbarManager.Tools("Tools").SharedProps.Enabled = True
            'The "Send to back" meanings
            toolbarManager.Tools("Send To Back").SharedProps.Enabled = True
            toolbarManager.Tools("Send Backward").SharedProps.Enabled = True
            toolbarManager.Tools("Bring To Front").SharedProps.Enabled = True
            toolbarManager.Tools("Bring Forward").SharedProps.Enabled = True
            'The "Align" things
            toolbarManager.Tools("Align Lefts").SharedProps.Enabled = False
            toolbarManager.Tools("Align Centers").SharedProps.Enabled = False
            toolbarManager.Tools("Align Rights").SharedProps.Enabled = False
            toolbarManager.Tools("Align Tops").SharedProps.Enabled = False
            toolbarManager.Tools("Align Middles").SharedProps.Enabled = False
            toolbarManager.Tools("Align Bottoms").SharedProps.Enabled = False
            'The  "Set Same Size" things
            toolbarManager.Tools("Same Size").SharedProps.Enabled = False
            toolbarManager.Tools("Same Width").SharedProps.Enabled = False
            toolbarManager.Tools("Same Height").SharedProps.Enabled = False
            'The "Flip" and "rotate" things
            toolbarManager.Tools("Flip Vertical").SharedProps.Enabled = True
            toolbarManager.Tools("Flip Horizontal").SharedProps.Enabled = True
            toolbarManager.Tools("Rotate Left").SharedProps.Enabled = True
            toolbarManager.Tools("Rotate Right").SharedProps.Enabled = True

        End If

        'if more than one object selected...
        If Me.BusinessCardDesigner.SelectedNodesCount > 1 Then
            toolbarManager.Tools("Delete").SharedProps.Enabled = True
            toolbarManager.Tools("Format").SharedProps.Enabled = True
            toolbarManager.Tools("Tools").SharedProps.Enabled = True
            'The "Send to back" meanings
            toolbarManager.Tools("Send To Back").SharedProps.Enabled = True
            toolbarManager.Tools("Send Backward").SharedProps.Enabled = True
            toolbarManager.Tools("Bring To Front").SharedProps.Enabled = True
            toolbarManager.Tools("Bring Forward").SharedProps.Enabled = True
            'The "Align" things
            toolbarManager.Tools("Align Lefts").SharedProps.Enabled = True
            toolbarManager.Tools("Align Centers").SharedProps.Enabled = True
            toolbarManager.Tools("Align Rights").SharedProps.Enabled = True
            toolbarManager.Tools("Align Tops").SharedProps.Enabled = True
            toolbarManager.Tools("Align Middles").SharedProps.Enabled = True
            toolbarManager.Tools("Align Bottoms").SharedProps.Enabled = True
            'The  "Set Same Size" things
            toolbarManager.Tools("Same Size").SharedProps.Enabled = True
            toolbarManager.Tools("Same Width").SharedProps.Enabled = True
            toolbarManager.Tools("Same Height").SharedProps.Enabled = True
            'The "Flip" and "rotate" things
            toolbarManager.Tools("Flip Vertical").SharedProps.Enabled = True
            toolbarManager.Tools("Flip Horizontal").SharedProps.Enabled = True
            toolbarManager.Tools("Rotate Left").SharedProps.Enabled = True
            toolbarManager.Tools("Rotate Right").SharedProps.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs once from Load. Calling it again would attach every handler a second time, and each
    ''' click would then run twice. The string keys must match the tool keys in toolbarManager.
    ''' </summary>
    Private Sub SetupMenuHandlers()

        AddHandler toolbarManager.Tools("New").ToolClick, AddressOf mnuFileNew_Click
        AddHandler toolbarManager.Tools("Open").ToolClick, AddressOf mnuFileOpen_Click
        AddHandler toolbarManager.Tools("Business Card Wizard").ToolClick, AddressOf mnuFileBusinessCardWizard_Click
        AddHandler toolbarManager.Tools("Save").ToolClick, AddressOf mnuFileSave_Click
        AddHandler toolbarManager.Tools("Save As").ToolClick, AddressOf mnuFileSaveAs_Click
        AddHandler toolbarManager.Tools("Save As Graphic").ToolClick, AddressOf mnuFileSaveAsGraphic_Click
        AddHandler toolbarManager.Tools("Page Setup").ToolClick, AddressOf mnuFilePageSetup_Click
        AddHandler toolbarManager.Tools("Print Preview").ToolClick, AddressOf mnuFilePrintPreview_Click
        AddHandler toolbarManager.Tools("Print").ToolClick, AddressOf mnuFilePrint_Click
        AddHandler toolbarManager.Tools("Print outline Test Page").ToolClick, AddressOf mnuFilePrintOutlineTestPage_Click
        AddHandler toolbarManager.Tools("Exit").ToolClick, AddressOf mnuFileExit_Click
        AddHandler toolbarManager.Tools("Undo").ToolClick, AddressOf mnuEditUndo_Click
        AddHandler toolbarManager.Tools("Redo").ToolClick, AddressOf mnuEditRedo_Click
        AddHandler toolbarManager.Tools("Cut").ToolClick, AddressOf mnuEditCut_Click
        AddHandler toolbarManager.Tools("Copy").ToolClick, AddressOf mnuEditCopy_Click
        AddHandler toolbarManager.Tools("Paste").ToolClick, AddressOf mnuEditPaste_Click
        AddHandler toolbarManager.Tools("Delete").ToolClick, AddressOf mnuEditDelete_Click
        AddHandler toolbarManager.Tools("Select All").ToolClick, AddressOf mnuEditSelectAll_Click
        AddHandler toolbarManager.Tools("Send to Back").ToolClick, AddressOf mnuFormatSendToBack_Click
        AddHandler toolbarManager.Tools("Send Backward").ToolClick, AddressOf mnuFormatSendBackward_Click
        AddHandler toolbarManager.Tools("Bring to Front").ToolClick, AddressOf mnuFormatBringToFront_Click
        AddHandler toolbarManager.Tools("Bring Forward").ToolClick, AddressOf mnuFormatBringForward_Click
        AddHandler toolbarManager.Tools("Same Width").ToolClick, AddressOf mnuFormatSameWidth_Click
        AddHandler toolbarManager.Tools("Same Height").ToolClick, AddressOf mnuFormatSameHeight_Click
        AddHandler toolbarManager.Tools("Same Size").ToolClick, AddressOf mnuFormatSameSize_Click
        AddHandler toolbarManager.Tools("Align Lefts").ToolClick, AddressOf mnuFormatAlignLefts_Click
        AddHandler toolbarManager.Tools("Align Centers").ToolClick, AddressOf mnuFormatAlignCenters_Click
        AddHandler toolbarManager.Tools("Align Rights").ToolClick, AddressOf mnuFormatAlignRights_Click
        AddHandler toolbarManager.Tools("Align Tops").ToolClick, AddressOf mnuFormatAlignTops_Click
        AddHandler toolbarManager.Tools("Align Middles").ToolClick, AddressOf mnuFormatAlignMiddles_Click
        AddHandler toolbarManager.Tools("Align Bottoms").ToolClick, AddressOf mnuFormatAlignBottoms_Click
        AddHandler toolbarManager.Tools("Flip Horizontal").ToolClick, AddressOf mnuToolsFlipHorizontal_Click
        AddHandler toolbarManager.Tools("Flip Vertical").ToolClick, AddressOf mnuToolsFlipVertical_Click
        AddHandler toolbarManager.Tools("Rotate Right").ToolClick, AddressOf mnuToolsRotateRight_Click
        AddHandler toolbarManager.Tools("Rotate Left").ToolClick, AddressOf mnuToolsRotateLeft_Click
        AddHandler toolbarManager.Tools("Contents").ToolClick, AddressOf mnuHelpContents_Click
        AddHandler toolbarManager.Tools("BRITEREX Business Card Creator Home Page").ToolClick, AddressOf mnuHelpBRITEREXBusinessCardCreatorHomePage_Click
        AddHandler toolbarManager.Tools("BRITEREX Software Home Page").ToolClick, AddressOf mnuHelpBRITEREXSoftwareHomePage_Click
        AddHandler toolbarManager.Tools("Technical Support").ToolClick, AddressOf mnuHelpTechnicalSupport_Click
        AddHandler toolbarManager.Tools("Send Feedback to BRITEREX").ToolClick, AddressOf mnuHelpSendFeedbackToBRITEREX_Click
        AddHandler toolbarManager.Tools("About").ToolClick, AddressOf mnuHelpAbout_Click

        'Set status help for everything
        Dim i As Integer
        ' Only tools that exist when this loop runs get status help. A tool added to
        ' toolbarManager later gets no AfterToolActivate handler.
        For i = 0 To toolbarManager.Tools.Count - 1
            'This happens when a tool is Activated (clicked on, for instance)
            'For menutoolbuttons, when the dropdown appears, those tools in the dropdown are activated too.
            AddHandler toolbarManager.Tools(i).AfterToolActivate, AddressOf showStatusHelp
        Next

        ' for the cardlayout chooser
        AddHandler toolbarManager.Tools("Select Manufacturer").ToolValueChanged, AddressOf selectManufacturer_ValueChanged
        AddHandler toolbarManager.Tools("Change Card Layout").ToolClick, AddressOf changeCardLayout_Click
        AddHandler toolbarManager.Tools("Select Card Layout").ToolValueChanged, AddressOf selectCardLayout_ValueChanged

    End Sub

#Region " File menu "
    Private Sub mnuFileNew_Click(ByVal sender As Object, ByVal e As ToolClickEventArgs)
        ' Clearing the name detaches the new card from whatever file was being edited before.
        Me.currentFileName = ""
        BusinessCardDesigner.CreateNewBusinessCard()
    End Sub
#End Region 'File menu
End Class
