Option Explicit On 

Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.IO
Imports System.Runtime.InteropServices
Imports Syncfusion.Diagram
Imports Syncfusion.Windows.Forms.Diagram
Imports System.Resources
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Runtime.Serialization.Formatters
Imports Microsoft.Win32
Imports SkySoftware.Windows.Forms

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MainForm))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim MainForm_StatusBar_Panel_Help As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab
        Dim tbrMainMenu As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("tbrMainMenu")
        Dim mmnuFile As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("File")
        Dim mmnuEdit As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Edit")
        Dim mmnuFormat As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Format")
        Dim mmnuTools As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Tools")
        Dim mmnuHelp As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Help")
        Dim tbrMainToolbar As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("tbrMainToolbar")
        Dim btnOpen As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Open")
        Dim btnSave As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save")
        Dim btnBusinessCardWizard As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Business Card Wizard")
        Dim btnPageSetup As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Page Setup")
        Dim btnPrintPreview As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print Preview")
        Dim btnPrint As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Dim btnCut As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Cut")
        Dim btnCopy As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Copy")
        Dim btnPaste As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Paste")
        Dim btnDelete As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim btnUndo As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Undo")
        Dim btnRedo As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Redo")
        Dim tbrFormatAndTools As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("tbrFormatAndTools")
        Dim btnAlignLefts As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Align Lefts")
        Dim btnAlignCenters As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Align Centers")
        Dim btnAlignRights As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Align Rights")
        Dim btnAlignTops As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Align Tops")
        Dim btnAlignMiddles As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Align Middles")
        Dim btnAlignBottoms As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Align Bottoms")
        Dim btnSameWidth As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Same Width")
        Dim btnSameHeight As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Same Height")
        Dim btnSameSize As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Same Size")
        Dim btnSendToBack As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Send to Back")
        Dim btnSendBackward As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Send Backward")
        Dim btnBringForward As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Bring Forward")
        Dim btnBringToFront As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Bring to Front")
        Dim btnFlipHorizontal As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Flip Horizontal")
        Dim btnFlipVertical As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Flip Vertical")
        Dim btnRotateLeft As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Rotate Left")
        Dim btnRotateRight As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Rotate Right")
        Dim tbrPageLayout As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("tbrPageLayout")
        Dim cmbSelectManufacturer As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("Select Manufacturer")
        Dim cmbSelectCardLayout As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("Select Card Layout")
        Dim btnChangeCardLayout As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Change Card Layout")
        Dim popNewBusinessCard As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("New")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popOpenBusinessCard As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Open")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popBusinessCardWizard As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Business Card Wizard")
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popSaveBusinessCard As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popSaveBusinessCardAs As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save As")
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popPageSetup As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Page Setup")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popPrintPreview As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print Preview")
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popPrint As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popExit As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Exit")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popmnuFile As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("File")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popNewBusinessCardMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("New")
        Dim popOpenBusinessCardMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Open")
        Dim popBusinessCardWizardMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Business Card Wizard")
        Dim popSaveBusinessCardMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save")
        Dim popSaveBusinessCardAsMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save As")
        Dim popSaveBusinessCardAsGraphicMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save As Graphic")
        Dim popPageSetupMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Page Setup")
        Dim popPrintPreviewMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print Preview")
        Dim popPrintMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Dim popPrintTestPageMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print outline Test Page")
        Dim popUndoMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Undo")
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popRedoMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Redo")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popCutMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Cut")
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popCopyMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Copy")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popPasteMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Paste")
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popDeleteMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popSelectAllMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Select All")
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popmnuEdit As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Edit")
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popUndo As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Undo")
        Dim popRedo As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Redo")
        Dim popCut As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Cut")
        Dim popCopy As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Copy")
        Dim popPaste As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Paste")
        Dim popDelete As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim popSelectAll As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Select All")
        Dim popSendToBack As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Send to Back")
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popSendBackward As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Send Backward")
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popBringToFront As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Bring to Front")
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popBringForward As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Bring Forward")
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popSameHeight As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Same Height")
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popSameWidth As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Same Width")
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popSameSize As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Same Size")
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popAlignLefts As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Align Lefts")
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popAlignCenters As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Align Centers")
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popAlignRights As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Align Rights")
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popAlignTops As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Align Tops")
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popAlignMiddles As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Align Middles")
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popAlignBottoms As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Align Bottoms")
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popmnuFormat As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Format")
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popmnuSendToBack As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Send to Back")
        Dim popmnuSendBackward As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Send Backward")
        Dim popmnuBringForward As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Bring Forward")
        Dim popmnuBringToFront As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Bring to Front")
        Dim popmnuSameWidth As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Same Width")
        Dim popmnuSameHeight As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Same Height")
        Dim popmnuSameSize As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Same Size")
        Dim popmnuAlignLefts As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Align Lefts")
        Dim popmnuAlignCenters As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Align Centers")
        Dim popmnuAlignRights As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Align Rights")
        Dim popmnuAlignTops As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Align Tops")
        Dim popmnuAlignMiddles As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Align Middles")
        Dim popmnuAlignBottoms As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Align Bottoms")
        Dim popRotateLeft As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Rotate Left")
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popRotateRight As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Rotate Right")
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popFlipHorizontal As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Flip Horizontal")
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popFlipVertical As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Flip Vertical")
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popmnuTools As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Tools")
        Dim popmnuFlipHorizontal As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Flip Horizontal")
        Dim popmnuFlipVertical As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Flip Vertical")
        Dim popmnuRotateLeft As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Rotate Left")
        Dim popmnuRotateRight As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Rotate Right")
        Dim popmnuSaveAsGraphic As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save As Graphic")
        Dim popmnuPrintTestPage As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print outline Test Page")
        Dim popHelpContents As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Contents")
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popHelpHomePage As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("BRITEREX Business Card Creator Home Page")
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popBRITEREXSoftwareHomePage As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("BRITEREX Software Home Page")
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popTechnicalSupport As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Technical Support")
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim popSendFeedbackToBRITEREX As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Send Feedback to BRITEREX")
        Dim popAbout As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        Dim popmnuHelp As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Help")
        Dim popHelpContentsMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Contents")
        Dim popHelpHomePageMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("BRITEREX Business Card Creator Home Page")
        Dim popBRITEREXSoftwareHomePageMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("BRITEREX Software Home Page")
        Dim popTechnicalSupportMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Technical Support")
        Dim popSendFeedbackToBRITEREXMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Send Feedback to BRITEREX")
        Dim popAboutMenu As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        Dim popSelectManufacturer As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("Select Manufacturer")
        Dim ValueList1 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(0)
        Dim popSelectCardLayout As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("Select Card Layout")
        Dim ValueList2 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(0)
        Dim popChangeCardLayout As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Change Card Layout")
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        MainForm_StatusBar_Panel_Help = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        UltraTab1 = New Infragistics.Win.UltraWinTabControl.UltraTab
        UltraTab2 = New Infragistics.Win.UltraWinTabControl.UltraTab
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.BusinessCardDesigner = New BusinessCardVersion3.BusinessCardDesigner
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.cmbInstalledPrinters = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.txtStartCard = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.cmdPrint = New Infragistics.Win.Misc.UltraButton
        Me.txtZoomLevel = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.cmdZoomActualSize = New Infragistics.Win.Misc.UltraButton
        Me.sbrZoom = New Infragistics.Win.UltraWinScrollBar.UltraScrollBar
        Me.cmdZoomIn = New Infragistics.Win.Misc.UltraButton
        Me.cmdZoomOut = New Infragistics.Win.Misc.UltraButton
        Me.printPreview = New Infragistics.Win.Printing.UltraPrintPreviewControl
        Me.txtNumberOfCards = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.printDocument = New Infragistics.Win.Printing.UltraPrintDocument(Me.components)
        Me.Properties = New BusinessCardVersion3.PropertiesControl
        Me.ObjectToolbox = New BusinessCardVersion3.ObjectToolbox
        Me.toolbarManager = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.imlProgramIconsSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.MainForm_Fill_Panel = New System.Windows.Forms.Panel
        Me.statusBar = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        Me.tbMain = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me._MainForm_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._MainForm_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._MainForm_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._MainForm_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.printPreviewDialog = New Infragistics.Win.Printing.UltraPrintPreviewDialog(Me.components)
        Me.toolTipManager = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.UltraTabPageControl1.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.cmbInstalledPrinters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStartCard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtZoomLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.printPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNumberOfCards, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.toolbarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainForm_Fill_Panel.SuspendLayout()
        CType(Me.tbMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.BusinessCardDesigner)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(694, 352)
        '
        'BusinessCardDesigner
        '
        Me.BusinessCardDesigner.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BusinessCardDesigner.BackgroundImage = CType(resources.GetObject("BusinessCardDesigner.BackgroundImage"), System.Drawing.Image)
        Me.BusinessCardDesigner.CurrentPageLayout = Nothing
        Me.BusinessCardDesigner.Location = New System.Drawing.Point(0, 0)
        Me.BusinessCardDesigner.Name = "BusinessCardDesigner"
        Me.BusinessCardDesigner.Size = New System.Drawing.Size(690, 354)
        Me.BusinessCardDesigner.TabIndex = 0
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.UltraLabel2)
        Me.UltraTabPageControl2.Controls.Add(Me.cmbInstalledPrinters)
        Me.UltraTabPageControl2.Controls.Add(Me.txtStartCard)
        Me.UltraTabPageControl2.Controls.Add(Me.UltraLabel1)
        Me.UltraTabPageControl2.Controls.Add(Me.UltraLabel4)
        Me.UltraTabPageControl2.Controls.Add(Me.cmdPrint)
        Me.UltraTabPageControl2.Controls.Add(Me.txtZoomLevel)
        Me.UltraTabPageControl2.Controls.Add(Me.cmdZoomActualSize)
        Me.UltraTabPageControl2.Controls.Add(Me.sbrZoom)
        Me.UltraTabPageControl2.Controls.Add(Me.cmdZoomIn)
        Me.UltraTabPageControl2.Controls.Add(Me.cmdZoomOut)
        Me.UltraTabPageControl2.Controls.Add(Me.printPreview)
        Me.UltraTabPageControl2.Controls.Add(Me.txtNumberOfCards)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(2, 24)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(692, 350)
        '
        'UltraLabel2
        '
        Me.UltraLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance1.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance1.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel2.Appearance = Appearance1
        Me.UltraLabel2.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel2.Location = New System.Drawing.Point(192, 320)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(48, 23)
        Me.UltraLabel2.TabIndex = 26
        Me.UltraLabel2.Text = "Printer"
        '
        'cmbInstalledPrinters
        '
        Me.cmbInstalledPrinters.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbInstalledPrinters.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.cmbInstalledPrinters.Location = New System.Drawing.Point(248, 320)
        Me.cmbInstalledPrinters.Name = "cmbInstalledPrinters"
        Me.cmbInstalledPrinters.Size = New System.Drawing.Size(136, 22)
        Me.cmbInstalledPrinters.TabIndex = 25
        '
        'txtStartCard
        '
        Me.txtStartCard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStartCard.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.txtStartCard.Location = New System.Drawing.Point(640, 320)
        Me.txtStartCard.MaskClipMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
        Me.txtStartCard.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
        Me.txtStartCard.MaxValue = 25
        Me.txtStartCard.MinValue = 1
        Me.txtStartCard.Name = "txtStartCard"
        Me.txtStartCard.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtStartCard.Size = New System.Drawing.Size(40, 22)
        Me.txtStartCard.TabIndex = 24
        Me.txtStartCard.Value = 1
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance2.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance2.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel1.Appearance = Appearance2
        Me.UltraLabel1.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(568, 320)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(64, 23)
        Me.UltraLabel1.TabIndex = 23
        Me.UltraLabel1.Text = "Start Card"
        '
        'UltraLabel4
        '
        Me.UltraLabel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance3.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance3.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel4.Appearance = Appearance3
        Me.UltraLabel4.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel4.Location = New System.Drawing.Point(400, 320)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(96, 23)
        Me.UltraLabel4.TabIndex = 22
        Me.UltraLabel4.Text = "Number of Cards"
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.cmdPrint.Location = New System.Drawing.Point(8, 288)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(184, 24)
        Me.cmdPrint.TabIndex = 21
        Me.cmdPrint.Text = "Print"
        '
        'txtZoomLevel
        '
        Me.txtZoomLevel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance4.FontData.Name = "Trebuchet MS"
        Appearance4.TextHAlign = Infragistics.Win.HAlign.Center
        Appearance4.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.txtZoomLevel.Appearance = Appearance4
        Me.txtZoomLevel.Font = New System.Drawing.Font("Trebuchet MS", 8.0!)
        Me.txtZoomLevel.Location = New System.Drawing.Point(600, 288)
        Me.txtZoomLevel.Name = "txtZoomLevel"
        Me.txtZoomLevel.ReadOnly = True
        Me.txtZoomLevel.Size = New System.Drawing.Size(80, 21)
        Me.txtZoomLevel.TabIndex = 20
        Me.txtZoomLevel.Text = "100%"
        '
        'cmdZoomActualSize
        '
        Me.cmdZoomActualSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance5.Image = CType(resources.GetObject("Appearance5.Image"), Object)
        Appearance5.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance5.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.cmdZoomActualSize.Appearance = Appearance5
        Me.cmdZoomActualSize.BackColor = System.Drawing.Color.Transparent
        Me.cmdZoomActualSize.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.cmdZoomActualSize.Location = New System.Drawing.Point(560, 288)
        Me.cmdZoomActualSize.Name = "cmdZoomActualSize"
        Me.cmdZoomActualSize.Size = New System.Drawing.Size(24, 24)
        Me.cmdZoomActualSize.SupportThemes = False
        Me.cmdZoomActualSize.TabIndex = 18
        '
        'sbrZoom
        '
        Me.sbrZoom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sbrZoom.Location = New System.Drawing.Point(224, 288)
        Me.sbrZoom.Name = "sbrZoom"
        Me.sbrZoom.NonAutoSize = New System.Drawing.Size(272, 32)
        Me.sbrZoom.ScrollBarInfo.Enabled = True
        Me.sbrZoom.ScrollBarInfo.Maximum = 1500
        Me.sbrZoom.ScrollBarInfo.Minimum = 25
        UltraScrollBarLook1.ScrollBarArrowStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarArrowStyle.None
        Me.sbrZoom.ScrollBarInfo.ScrollBarLook = UltraScrollBarLook1
        Me.sbrZoom.ScrollBarInfo.SetFocusOnClick = True
        Me.sbrZoom.ScrollBarInfo.Value = 100
        Me.sbrZoom.Size = New System.Drawing.Size(288, 24)
        Me.sbrZoom.TabIndex = 19
        '
        'cmdZoomIn
        '
        Me.cmdZoomIn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance6.Image = CType(resources.GetObject("Appearance6.Image"), Object)
        Appearance6.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance6.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.cmdZoomIn.Appearance = Appearance6
        Me.cmdZoomIn.BackColor = System.Drawing.Color.Transparent
        Me.cmdZoomIn.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.cmdZoomIn.Location = New System.Drawing.Point(512, 288)
        Me.cmdZoomIn.Name = "cmdZoomIn"
        Me.cmdZoomIn.Size = New System.Drawing.Size(32, 24)
        Me.cmdZoomIn.SupportThemes = False
        Me.cmdZoomIn.TabIndex = 16
        '
        'cmdZoomOut
        '
        Me.cmdZoomOut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance7.Image = CType(resources.GetObject("Appearance7.Image"), Object)
        Appearance7.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance7.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.cmdZoomOut.Appearance = Appearance7
        Me.cmdZoomOut.BackColor = System.Drawing.Color.Transparent
        Me.cmdZoomOut.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.cmdZoomOut.Location = New System.Drawing.Point(200, 288)
        Me.cmdZoomOut.Name = "cmdZoomOut"
        Me.cmdZoomOut.Size = New System.Drawing.Size(24, 24)
        Me.cmdZoomOut.SupportThemes = False
        Me.cmdZoomOut.TabIndex = 17
        '
        'printPreview
        '
        Me.printPreview.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.printPreview.BackColor = System.Drawing.Color.Transparent
        Me.printPreview.DisplayPreviewStatus = False
        Me.printPreview.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.printPreview.Location = New System.Drawing.Point(0, 0)
        Me.printPreview.Name = "printPreview"
        Me.printPreview.Size = New System.Drawing.Size(688, 280)
        Me.printPreview.TabIndex = 0
        '
        'txtNumberOfCards
        '
        Me.txtNumberOfCards.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNumberOfCards.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.txtNumberOfCards.Location = New System.Drawing.Point(504, 320)
        Me.txtNumberOfCards.MaskClipMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
        Me.txtNumberOfCards.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
        Me.txtNumberOfCards.MaxValue = 1000
        Me.txtNumberOfCards.MinValue = 1
        Me.txtNumberOfCards.Name = "txtNumberOfCards"
        Me.txtNumberOfCards.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtNumberOfCards.Size = New System.Drawing.Size(40, 22)
        Me.txtNumberOfCards.TabIndex = 7
        Me.txtNumberOfCards.Value = 1
        '
        'Properties
        '
        Me.Properties.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Properties.BackgroundImage = CType(resources.GetObject("Properties.BackgroundImage"), System.Drawing.Image)
        Me.Properties.Location = New System.Drawing.Point(8, 392)
        Me.Properties.Name = "Properties"
        Me.Properties.Size = New System.Drawing.Size(360, 224)
        Me.Properties.TabIndex = 2
        '
        'ObjectToolbox
        '
        Me.ObjectToolbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ObjectToolbox.BackgroundImage = CType(resources.GetObject("ObjectToolbox.BackgroundImage"), System.Drawing.Image)
        Me.ObjectToolbox.Location = New System.Drawing.Point(712, 8)
        Me.ObjectToolbox.Name = "ObjectToolbox"
        Me.ObjectToolbox.Size = New System.Drawing.Size(272, 608)
        Me.ObjectToolbox.TabIndex = 3
        '
        'toolbarManager
        '
        Me.toolbarManager.DesignerFlags = 1
        Me.toolbarManager.DockWithinContainer = Me
        Me.toolbarManager.ImageListSmall = Me.imlProgramIconsSmall
        Me.toolbarManager.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolbarManager.ShowFullMenusDelay = 500
        tbrMainMenu.DockedColumn = 0
        tbrMainMenu.DockedRow = 0
        tbrMainMenu.FloatingLocation = New System.Drawing.Point(387, 431)
        tbrMainMenu.FloatingSize = New System.Drawing.Size(282, 20)
        tbrMainMenu.IsMainMenuBar = True
        tbrMainMenu.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        tbrMainMenu.Settings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
        tbrMainMenu.Settings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
        tbrMainMenu.Settings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
        tbrMainMenu.Settings.AllowDockTop = Infragistics.Win.DefaultableBoolean.[False]
        tbrMainMenu.Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        tbrMainMenu.Settings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
        tbrMainMenu.Text = "tbrMainMenu"
        tbrMainMenu.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {mmnuFile, mmnuEdit, mmnuFormat, mmnuTools, mmnuHelp})
        tbrMainToolbar.DockedColumn = 0
        tbrMainToolbar.DockedRow = 1
        tbrMainToolbar.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        tbrMainToolbar.Settings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
        tbrMainToolbar.Settings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
        tbrMainToolbar.Settings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
        tbrMainToolbar.Settings.AllowDockTop = Infragistics.Win.DefaultableBoolean.[False]
        tbrMainToolbar.Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        tbrMainToolbar.Settings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
        tbrMainToolbar.Text = "tbrMainToolbar"
        btnPageSetup.InstanceProps.IsFirstInGroup = True
        btnCut.InstanceProps.IsFirstInGroup = True
        btnUndo.InstanceProps.IsFirstInGroup = True
        tbrMainToolbar.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {btnOpen, btnSave, btnBusinessCardWizard, btnPageSetup, btnPrintPreview, btnPrint, btnCut, btnCopy, btnPaste, btnDelete, btnUndo, btnRedo})
        tbrFormatAndTools.DockedColumn = 0
        tbrFormatAndTools.DockedRow = 2
        tbrFormatAndTools.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        tbrFormatAndTools.Settings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
        tbrFormatAndTools.Settings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
        tbrFormatAndTools.Settings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
        tbrFormatAndTools.Settings.AllowDockTop = Infragistics.Win.DefaultableBoolean.[False]
        tbrFormatAndTools.Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        tbrFormatAndTools.Settings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
        tbrFormatAndTools.Text = "tbrFormatAndTools"
        btnAlignTops.InstanceProps.IsFirstInGroup = True
        btnSameWidth.InstanceProps.IsFirstInGroup = True
        btnSendToBack.InstanceProps.IsFirstInGroup = True
        btnFlipHorizontal.InstanceProps.IsFirstInGroup = True
        tbrFormatAndTools.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {btnAlignLefts, btnAlignCenters, btnAlignRights, btnAlignTops, btnAlignMiddles, btnAlignBottoms, btnSameWidth, btnSameHeight, btnSameSize, btnSendToBack, btnSendBackward, btnBringForward, btnBringToFront, btnFlipHorizontal, btnFlipVertical, btnRotateLeft, btnRotateRight})
        tbrPageLayout.DockedColumn = 1
        tbrPageLayout.DockedRow = 2
        tbrPageLayout.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        tbrPageLayout.Settings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
        tbrPageLayout.Settings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
        tbrPageLayout.Settings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
        tbrPageLayout.Settings.AllowDockTop = Infragistics.Win.DefaultableBoolean.[False]
        tbrPageLayout.Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        tbrPageLayout.Settings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
        tbrPageLayout.Settings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        tbrPageLayout.Text = "tbrPageLayout"
        cmbSelectManufacturer.InstanceProps.Width = 126
        cmbSelectCardLayout.InstanceProps.Width = 242
        tbrPageLayout.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {cmbSelectManufacturer, cmbSelectCardLayout, btnChangeCardLayout})
        Me.toolbarManager.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {tbrMainMenu, tbrMainToolbar, tbrFormatAndTools, tbrPageLayout})
        Appearance8.FontData.Name = "Trebuchet MS"
        popNewBusinessCard.SharedProps.AppearancesSmall.Appearance = Appearance8
        popNewBusinessCard.SharedProps.Caption = "&New..."
        popNewBusinessCard.SharedProps.ToolTipText = "Create a new business card with the currently selected page layout."
        Appearance9.FontData.Name = "Trebuchet MS"
        Appearance9.Image = 0
        popOpenBusinessCard.SharedProps.AppearancesSmall.Appearance = Appearance9
        popOpenBusinessCard.SharedProps.Caption = "&Open..."
        Appearance10.FontData.Name = "Trebuchet MS"
        Appearance10.Image = 30
        popBusinessCardWizard.SharedProps.AppearancesSmall.Appearance = Appearance10
        popBusinessCardWizard.SharedProps.Caption = "Business Card Wizard..."
        Appearance11.FontData.Name = "Trebuchet MS"
        Appearance11.Image = 1
        popSaveBusinessCard.SharedProps.AppearancesSmall.Appearance = Appearance11
        popSaveBusinessCard.SharedProps.Caption = "&Save"
        popSaveBusinessCard.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Appearance12.FontData.Name = "Trebuchet MS"
        popSaveBusinessCardAs.SharedProps.AppearancesSmall.Appearance = Appearance12
        popSaveBusinessCardAs.SharedProps.Caption = "Save &As..."
        Appearance13.FontData.Name = "Trebuchet MS"
        Appearance13.Image = 8
        popPageSetup.SharedProps.AppearancesSmall.Appearance = Appearance13
        popPageSetup.SharedProps.Caption = "Card Layo&ut"
        Appearance14.FontData.Name = "Trebuchet MS"
        Appearance14.Image = 9
        popPrintPreview.SharedProps.AppearancesSmall.Appearance = Appearance14
        popPrintPreview.SharedProps.Caption = "Print Preview..."
        Appearance15.FontData.Name = "Trebuchet MS"
        Appearance15.Image = 10
        popPrint.SharedProps.AppearancesSmall.Appearance = Appearance15
        popPrint.SharedProps.Caption = "&Print"
        popPrint.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Appearance16.FontData.Name = "Trebuchet MS"
        popExit.SharedProps.AppearancesSmall.Appearance = Appearance16
        popExit.SharedProps.Caption = "E&xit"
        Appearance17.FontData.Name = "Trebuchet MS"
        popmnuFile.SharedProps.AppearancesSmall.Appearance = Appearance17
        popmnuFile.SharedProps.Caption = "&File"
        popmnuFile.SharedProps.ToolTipText = "Test"
        popSaveBusinessCardMenu.InstanceProps.IsFirstInGroup = True
        popPageSetupMenu.InstanceProps.IsFirstInGroup = True
        popmnuFile.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {popNewBusinessCardMenu, popOpenBusinessCardMenu, popBusinessCardWizardMenu, popSaveBusinessCardMenu, popSaveBusinessCardAsMenu, popSaveBusinessCardAsGraphicMenu, popPageSetupMenu, popPrintPreviewMenu, popPrintMenu, popPrintTestPageMenu})
        Appearance18.Image = 2
        popUndoMenu.SharedProps.AppearancesSmall.Appearance = Appearance18
        popUndoMenu.SharedProps.Caption = "&Undo"
        popUndoMenu.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlZ
        Appearance19.FontData.Name = "Trebuchet MS"
        Appearance19.Image = 3
        popRedoMenu.SharedProps.AppearancesSmall.Appearance = Appearance19
        popRedoMenu.SharedProps.Caption = "&Redo"
        popRedoMenu.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlY
        Appearance20.FontData.Name = "Trebuchet MS"
        Appearance20.Image = 4
        popCutMenu.SharedProps.AppearancesSmall.Appearance = Appearance20
        popCutMenu.SharedProps.Caption = "Cu&t"
        popCutMenu.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Appearance21.FontData.Name = "Trebuchet MS"
        Appearance21.Image = 5
        popCopyMenu.SharedProps.AppearancesSmall.Appearance = Appearance21
        popCopyMenu.SharedProps.Caption = "&Copy"
        popCopyMenu.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Appearance22.FontData.Name = "Trebuchet MS"
        Appearance22.Image = 6
        popPasteMenu.SharedProps.AppearancesSmall.Appearance = Appearance22
        popPasteMenu.SharedProps.Caption = "&Paste"
        popPasteMenu.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlV
        Appearance23.FontData.Name = "Trebuchet MS"
        Appearance23.Image = 7
        popDeleteMenu.SharedProps.AppearancesSmall.Appearance = Appearance23
        popDeleteMenu.SharedProps.Caption = "&Delete"
        popDeleteMenu.SharedProps.Shortcut = System.Windows.Forms.Shortcut.Del
        Appearance24.FontData.Name = "Trebuchet MS"
        popSelectAllMenu.SharedProps.AppearancesSmall.Appearance = Appearance24
        popSelectAllMenu.SharedProps.Caption = "Select All"
        popSelectAllMenu.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Appearance25.FontData.Name = "Trebuchet MS"
        popmnuEdit.SharedProps.AppearancesSmall.Appearance = Appearance25
        popmnuEdit.SharedProps.Caption = "&Edit"
        popCut.InstanceProps.IsFirstInGroup = True
        popSelectAll.InstanceProps.IsFirstInGroup = True
        popmnuEdit.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {popUndo, popRedo, popCut, popCopy, popPaste, popDelete, popSelectAll})
        Appearance26.FontData.Name = "Trebuchet MS"
        Appearance26.Image = 20
        popSendToBack.SharedProps.AppearancesSmall.Appearance = Appearance26
        popSendToBack.SharedProps.Caption = "Send to Back"
        Appearance27.FontData.Name = "Trebuchet MS"
        Appearance27.Image = 25
        popSendBackward.SharedProps.AppearancesSmall.Appearance = Appearance27
        popSendBackward.SharedProps.Caption = "Send Backward"
        Appearance28.FontData.Name = "Trebuchet MS"
        Appearance28.Image = 19
        popBringToFront.SharedProps.AppearancesSmall.Appearance = Appearance28
        popBringToFront.SharedProps.Caption = "Bring to Front"
        Appearance29.FontData.Name = "Trebuchet MS"
        Appearance29.Image = 24
        popBringForward.SharedProps.AppearancesSmall.Appearance = Appearance29
        popBringForward.SharedProps.Caption = "Bring Forward"
        Appearance30.FontData.Name = "Trebuchet MS"
        Appearance30.Image = 22
        popSameHeight.SharedProps.AppearancesSmall.Appearance = Appearance30
        popSameHeight.SharedProps.Caption = "Same Height"
        Appearance31.FontData.Name = "Trebuchet MS"
        Appearance31.Image = 21
        popSameWidth.SharedProps.AppearancesSmall.Appearance = Appearance31
        popSameWidth.SharedProps.Caption = "Same Width"
        Appearance32.FontData.Name = "Trebuchet MS"
        Appearance32.Image = 23
        popSameSize.SharedProps.AppearancesSmall.Appearance = Appearance32
        popSameSize.SharedProps.Caption = "Same Size"
        Appearance33.FontData.Name = "Trebuchet MS"
        Appearance33.Image = 14
        popAlignLefts.SharedProps.AppearancesSmall.Appearance = Appearance33
        popAlignLefts.SharedProps.Caption = "Align Lefts"
        Appearance34.FontData.Name = "Trebuchet MS"
        Appearance34.Image = 17
        popAlignCenters.SharedProps.AppearancesSmall.Appearance = Appearance34
        popAlignCenters.SharedProps.Caption = "Align Centers"
        Appearance35.FontData.Name = "Trebuchet MS"
        Appearance35.Image = 18
        popAlignRights.SharedProps.AppearancesSmall.Appearance = Appearance35
        popAlignRights.SharedProps.Caption = "Align Rights"
        Appearance36.FontData.Name = "Trebuchet MS"
        Appearance36.Image = 13
        popAlignTops.SharedProps.AppearancesSmall.Appearance = Appearance36
        popAlignTops.SharedProps.Caption = "Align Tops"
        Appearance37.FontData.Name = "Trebuchet MS"
        Appearance37.Image = 16
        popAlignMiddles.SharedProps.AppearancesSmall.Appearance = Appearance37
        popAlignMiddles.SharedProps.Caption = "Align Middles"
        Appearance38.FontData.Name = "Trebuchet MS"
        Appearance38.Image = 15
        popAlignBottoms.SharedProps.AppearancesSmall.Appearance = Appearance38
        popAlignBottoms.SharedProps.Caption = "Align Bottoms"
        Appearance39.FontData.Name = "Trebuchet MS"
        popmnuFormat.SharedProps.AppearancesSmall.Appearance = Appearance39
        popmnuFormat.SharedProps.Caption = "F&ormat"
        popmnuSameWidth.InstanceProps.IsFirstInGroup = True
        popmnuAlignLefts.InstanceProps.IsFirstInGroup = True
        popmnuAlignTops.InstanceProps.IsFirstInGroup = True
        popmnuFormat.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {popmnuSendToBack, popmnuSendBackward, popmnuBringForward, popmnuBringToFront, popmnuSameWidth, popmnuSameHeight, popmnuSameSize, popmnuAlignLefts, popmnuAlignCenters, popmnuAlignRights, popmnuAlignTops, popmnuAlignMiddles, popmnuAlignBottoms})
        Appearance40.Image = 12
        popRotateLeft.SharedProps.AppearancesSmall.Appearance = Appearance40
        popRotateLeft.SharedProps.Caption = "Rotate Left"
        Appearance41.Image = 11
        popRotateRight.SharedProps.AppearancesSmall.Appearance = Appearance41
        popRotateRight.SharedProps.Caption = "Rotate Right"
        Appearance42.Image = 27
        popFlipHorizontal.SharedProps.AppearancesSmall.Appearance = Appearance42
        popFlipHorizontal.SharedProps.Caption = "Flip Horizontal"
        Appearance43.Image = 26
        popFlipVertical.SharedProps.AppearancesSmall.Appearance = Appearance43
        popFlipVertical.SharedProps.Caption = "Flip Vertical"
        popmnuTools.SharedProps.Caption = "&Tools"
        popmnuRotateLeft.InstanceProps.IsFirstInGroup = True
        popmnuTools.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {popmnuFlipHorizontal, popmnuFlipVertical, popmnuRotateLeft, popmnuRotateRight})
        popmnuSaveAsGraphic.SharedProps.Caption = "Save As &Graphic..."
        popmnuPrintTestPage.SharedProps.Caption = "Print outline Test Page"
        Appearance44.Image = 29
        popHelpContents.SharedProps.AppearancesSmall.Appearance = Appearance44
        popHelpContents.SharedProps.Caption = "Contents"
        popHelpContents.SharedProps.Shortcut = System.Windows.Forms.Shortcut.F1
        Appearance45.Image = 28
        popHelpHomePage.SharedProps.AppearancesSmall.Appearance = Appearance45
        popHelpHomePage.SharedProps.Caption = "BRITEREX Business Card Creator Home Page"
        Appearance46.Image = 28
        popBRITEREXSoftwareHomePage.SharedProps.AppearancesSmall.Appearance = Appearance46
        popBRITEREXSoftwareHomePage.SharedProps.Caption = "BRITEREX Software Home Page"
        Appearance47.Image = 28
        popTechnicalSupport.SharedProps.AppearancesSmall.Appearance = Appearance47
        popTechnicalSupport.SharedProps.Caption = "Technical Support"
        popSendFeedbackToBRITEREX.SharedProps.Caption = "Send Feedback to BRITEREX"
        popAbout.SharedProps.Caption = "About"
        popmnuHelp.SharedProps.Caption = "&Help"
        popHelpHomePageMenu.InstanceProps.IsFirstInGroup = True
        popAboutMenu.InstanceProps.IsFirstInGroup = True
        popmnuHelp.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {popHelpContentsMenu, popHelpHomePageMenu, popBRITEREXSoftwareHomePageMenu, popTechnicalSupportMenu, popSendFeedbackToBRITEREXMenu, popAboutMenu})
        popSelectManufacturer.SharedProps.Caption = "Select Manufacturer"
        popSelectManufacturer.ValueList = ValueList1
        popSelectCardLayout.SharedProps.Caption = "Select Card Layout"
        popSelectCardLayout.ValueList = ValueList2
        Appearance48.BorderColor = System.Drawing.Color.Black
        Appearance48.BorderColor3DBase = System.Drawing.Color.Black
        popChangeCardLayout.SharedProps.AppearancesSmall.HotTrackAppearanceOnToolbar = Appearance48
        popChangeCardLayout.SharedProps.Caption = "Change Card Layout"
        popChangeCardLayout.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        Me.toolbarManager.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {popNewBusinessCard, popOpenBusinessCard, popBusinessCardWizard, popSaveBusinessCard, popSaveBusinessCardAs, popPageSetup, popPrintPreview, popPrint, popExit, popmnuFile, popUndoMenu, popRedoMenu, popCutMenu, popCopyMenu, popPasteMenu, popDeleteMenu, popSelectAllMenu, popmnuEdit, popSendToBack, popSendBackward, popBringToFront, popBringForward, popSameHeight, popSameWidth, popSameSize, popAlignLefts, popAlignCenters, popAlignRights, popAlignTops, popAlignMiddles, popAlignBottoms, popmnuFormat, popRotateLeft, popRotateRight, popFlipHorizontal, popFlipVertical, popmnuTools, popmnuSaveAsGraphic, popmnuPrintTestPage, popHelpContents, popHelpHomePage, popBRITEREXSoftwareHomePage, popTechnicalSupport, popSendFeedbackToBRITEREX, popAbout, popmnuHelp, popSelectManufacturer, popSelectCardLayout, popChangeCardLayout})
        '
        'imlProgramIconsSmall
        '
        Me.imlProgramIconsSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlProgramIconsSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlProgramIconsSmall.ImageStream = CType(resources.GetObject("imlProgramIconsSmall.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlProgramIconsSmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'MainForm_Fill_Panel
        '
        Me.MainForm_Fill_Panel.BackgroundImage = CType(resources.GetObject("MainForm_Fill_Panel.BackgroundImage"), System.Drawing.Image)
        Me.MainForm_Fill_Panel.Controls.Add(Me.statusBar)
        Me.MainForm_Fill_Panel.Controls.Add(Me.ObjectToolbox)
        Me.MainForm_Fill_Panel.Controls.Add(Me.Properties)
        Me.MainForm_Fill_Panel.Controls.Add(Me.tbMain)
        Me.MainForm_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.MainForm_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainForm_Fill_Panel.Location = New System.Drawing.Point(0, 70)
        Me.MainForm_Fill_Panel.Name = "MainForm_Fill_Panel"
        Me.MainForm_Fill_Panel.Size = New System.Drawing.Size(992, 646)
        Me.MainForm_Fill_Panel.TabIndex = 0
        '
        'statusBar
        '
        Me.statusBar.Location = New System.Drawing.Point(0, 623)
        Me.statusBar.Name = "statusBar"
        Appearance49.BackColor = System.Drawing.Color.White
        Appearance49.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Appearance49.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance49.FontData.Name = "Trebuchet MS"
        MainForm_StatusBar_Panel_Help.Appearance = Appearance49
        MainForm_StatusBar_Panel_Help.Key = "Help"
        MainForm_StatusBar_Panel_Help.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Spring
        Me.statusBar.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {MainForm_StatusBar_Panel_Help})
        Me.statusBar.Size = New System.Drawing.Size(992, 23)
        Me.statusBar.TabIndex = 7
        '
        'tbMain
        '
        Me.tbMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance50.BackColor = System.Drawing.Color.White
        Appearance50.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Appearance50.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.tbMain.ClientAreaAppearance = Appearance50
        Me.tbMain.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.tbMain.Controls.Add(Me.UltraTabPageControl1)
        Me.tbMain.Controls.Add(Me.UltraTabPageControl2)
        Me.tbMain.Location = New System.Drawing.Point(8, 8)
        Me.tbMain.Name = "tbMain"
        Me.tbMain.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.tbMain.Size = New System.Drawing.Size(696, 376)
        Appearance51.FontData.Name = "Trebuchet MS"
        Me.tbMain.TabHeaderAreaAppearance = Appearance51
        Me.tbMain.TabIndex = 6
        UltraTab1.Key = "Design"
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "Design"
        UltraTab2.Key = "Preview"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "Print Preview"
        Me.tbMain.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2})
        Me.tbMain.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Standard
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(694, 352)
        '
        '_MainForm_Toolbars_Dock_Area_Left
        '
        Me._MainForm_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._MainForm_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._MainForm_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._MainForm_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._MainForm_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 70)
        Me._MainForm_Toolbars_Dock_Area_Left.Name = "_MainForm_Toolbars_Dock_Area_Left"
        Me._MainForm_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 646)
        Me._MainForm_Toolbars_Dock_Area_Left.ToolbarsManager = Me.toolbarManager
        '
        '_MainForm_Toolbars_Dock_Area_Right
        '
        Me._MainForm_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._MainForm_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._MainForm_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._MainForm_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._MainForm_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(992, 70)
        Me._MainForm_Toolbars_Dock_Area_Right.Name = "_MainForm_Toolbars_Dock_Area_Right"
        Me._MainForm_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 646)
        Me._MainForm_Toolbars_Dock_Area_Right.ToolbarsManager = Me.toolbarManager
        '
        '_MainForm_Toolbars_Dock_Area_Top
        '
        Me._MainForm_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._MainForm_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._MainForm_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._MainForm_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._MainForm_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._MainForm_Toolbars_Dock_Area_Top.Name = "_MainForm_Toolbars_Dock_Area_Top"
        Me._MainForm_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(992, 70)
        Me._MainForm_Toolbars_Dock_Area_Top.ToolbarsManager = Me.toolbarManager
        '
        '_MainForm_Toolbars_Dock_Area_Bottom
        '
        Me._MainForm_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._MainForm_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._MainForm_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._MainForm_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._MainForm_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 716)
        Me._MainForm_Toolbars_Dock_Area_Bottom.Name = "_MainForm_Toolbars_Dock_Area_Bottom"
        Me._MainForm_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(992, 0)
        Me._MainForm_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.toolbarManager
        '
        'printPreviewDialog
        '
        Me.printPreviewDialog.Name = "printPreviewDialog"
        '
        'toolTipManager
        '
        Me.toolTipManager.AutoPopDelay = 20000
        Me.toolTipManager.InitialDelay = 0
        '
        'MainForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(992, 716)
        Me.Controls.Add(Me.MainForm_Fill_Panel)
        Me.Controls.Add(Me._MainForm_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._MainForm_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._MainForm_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._MainForm_Toolbars_Dock_Area_Bottom)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BRITEREX Business Card Creator - (Untitled)"
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.cmbInstalledPrinters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStartCard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtZoomLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.printPreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNumberOfCards, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.toolbarManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainForm_Fill_Panel.ResumeLayout(False)
        CType(Me.tbMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
