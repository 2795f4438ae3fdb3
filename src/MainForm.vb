' Main window form that declares its designer-managed controls: toolbars and dock areas, tabs, the
' card designer, the print preview, zoom and print-range editors, and a printer picker. It also
' holds working state for the current file, the print range, recent files and paper sizes. The
' constructor builds the controls, and Dispose releases the component container before the base
' form cleans up.
Imports Infragistics.Shared

Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' WithEvents lets handler methods attach to these controls' events through Handles clauses.
	''' </summary>
	Friend WithEvents Properties As PropertiesControl
	Friend WithEvents ObjectToolbox As BusinessCardVersion3.ObjectToolbox
	Friend WithEvents toolbarManager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
	Friend WithEvents MainForm_Fill_Panel As System.Windows.Forms.Panel
	Friend WithEvents _MainForm_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents _MainForm_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents _MainForm_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents _MainForm_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents imlProgramIconsSmall As System.Windows.Forms.ImageList
	Friend WithEvents printPreviewDialog As Infragistics.Win.Printing.UltraPrintPreviewDialog

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

#Region ""

	''' <summary>
	''' XML license block built by joining string fragments. It holds an RSA key value plus design
	''' and runtime signatures, so any edit to a fragment changes the resulting text.
	''' </summary>
	Const LICENSE_PARAMETERS As String = _
		"<LicenseParameters>" + _
		"<RSAKeyValue>" + _
		"<Modulus>7HUIjq4q1G58mV2nigwt3M4I/7UT2Lfi9e2sL1ywaUaGEEBfTY5ZIk1B" + _
		"7WukJwvZ8vWH91/y8y6LRueDFVsoMN//SvRsWeoEDaIuo3ucKbkizEiQIP1bUMeJ" + _
		"1JwfKUQilKRb71fspNrazI2PbXYJ1lB3HucdTyTrRDlgkpp6d/k=</Modulus>" + _
		"<Exponent>AQAB</Exponent>" + _
		"</RSAKeyValue>" + _
		"<DesignSignature>sTGLx+12ZcZdqZgqe5uNB8m6cFkf6Glu9Sab30bodGkNTXHm9Hbwq8" + _
		"lrK56/sKCMaSaibJL1PPwDlLGfW1xV/Y+34e8/wytxKGfEDJoee/A/BAIt8bsxMp" + _
		"BEdz3FtsAb0K517/HDbRs+G31erqFhFA2+Q1O15UWdaE58AdZVG3o=</DesignSignature>" + _
		"<RuntimeSignature>YzgesNR+slx1webKFmalVamtlOi0MFRWlwvO4weD2CSfAUXWhZhpR4MA" + _
		"uhNPTHc9gYzWxESZW9pbKeD8IxuBgAHwzNOaObwaXwzF3MjvWe9+U0k+9C5riMbw" + _
		"EtwWyj6q5dTkLnCN7dc4BFNDNbNn3ZHmwDA9DlOBNzo6qqo7lu4=</RuntimeSignature>" + _
		"</LicenseParameters>"

#Region "variable dealing with the registration of the application"

	''' <summary>
	''' Evaluated when the form instance is created. StartupPath carries no trailing separator, so
	''' the backslash is added here.
	''' </summary>
	Private License_File As String = System.Windows.Forms.Application.StartupPath + "\BRITEREXBusinessCardCreator.lic"

#End Region

#End Region

#Region "variables dealing with the BusinessCardDesigner manipulation"

	'variable representing the File to save/open
	Private currentFileName As String = ""
	''' <summary>
	''' Image kept at form level so printing code can reuse it between calls.
	''' </summary>
	Private _printCardBitmap As System.Drawing.Image
#End Region

#Region "Variables holding the information about printing cards - Start card, number of cards, min and max information"

	''' <summary>
	''' Both the start card and the card count begin at -1, below their minimum of 1, so neither
	''' starts inside its allowed range.
	''' </summary>
	Dim startCard As Integer = -1
	Dim numberOfCards As Integer = -1
	Dim startCardMinimum As Integer = 1
	''' <summary>
	''' Starts at -1, so the start card has no usable upper bound until this is assigned.
	''' </summary>
	Dim startCardMaximum As Integer = -1
	Dim numberOfCardsMinimum As Integer = 1
	''' <summary>
	''' The card count is capped by the shared MAX_PRINTABLE_CARDS limit.
	''' </summary>
	Dim numberOfCardsMaximum As Integer = GlobalDefinitions.MAX_PRINTABLE_CARDS

	''' <summary>
	''' Counter that starts at 0.
	''' </summary>
	Dim cardPrintIndex As Integer = 0

#End Region

#Region "Variables holding the items we have recently opened"

	''' <summary>
	''' Stays Nothing until it is assigned.
	''' </summary>
	Private myRecentFileCollection As RecentFileCollection

#End Region

#Region "Variables and constants holding the standard Paper Sizes"

	''' <summary>
	''' Both paper sizes are Nothing until assigned.
	''' </summary>
	Private letterPaperSize As Printing.PaperSize
	Private a4PaperSize As Printing.PaperSize
#End Region

	''' <summary>
	''' Starts True.
	''' </summary>
	Private inPrintPreviewMode As Boolean = True

	''' <summary>
	''' WithEvents here too, so the print document's events can be handled with Handles clauses.
	''' </summary>
	Friend WithEvents printDocument As Infragistics.Win.Printing.UltraPrintDocument
	Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
	Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	Friend WithEvents tbMain As Infragistics.Win.UltraWinTabControl.UltraTabControl
	Friend WithEvents printPreview As Infragistics.Win.Printing.UltraPrintPreviewControl
	Friend WithEvents BusinessCardDesigner As BusinessCardVersion3.BusinessCardDesigner
	Friend WithEvents txtZoomLevel As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents cmdZoomActualSize As Infragistics.Win.Misc.UltraButton
	Friend WithEvents sbrZoom As Infragistics.Win.UltraWinScrollBar.UltraScrollBar
	Friend WithEvents cmdZoomIn As Infragistics.Win.Misc.UltraButton
	Friend WithEvents cmdZoomOut As Infragistics.Win.Misc.UltraButton
	Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents txtNumberOfCards As Infragistics.Win.UltraWinEditors.UltraNumericEditor
	Friend WithEvents txtStartCard As Infragistics.Win.UltraWinEditors.UltraNumericEditor
	Friend WithEvents toolTipManager As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
	Friend WithEvents statusBar As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
	Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
	Friend WithEvents cmdPrint As Infragistics.Win.Misc.UltraButton
	Friend WithEvents cmbInstalledPrinters As Infragistics.Win.UltraWinEditors.UltraComboEditor
	Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel

	''' <summary>
	''' InitializeComponent must run first, because every control field above is Nothing until it
	''' does.
	''' </summary>
	Public Sub New()
		InitializeComponent()
	End Sub

	''' <summary>
	''' The container is disposed only for an explicit dispose and only when it exists. The base
	''' Dispose runs in every case.
	''' </summary>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub
End Class
