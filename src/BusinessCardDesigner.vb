Imports System.ComponentModel
Imports Syncfusion.Windows.Forms.Diagram

Public Class BusinessCardDesigner

	''' <summary>
	''' The constructor only builds the designer-generated controls; page layouts are loaded later,
	''' in the Load handler, and no card dimensions exist until CurrentPageLayout is assigned.
	''' </summary>
	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

#Region " *** Public Properties *** "

	''' <summary>
	''' Owns the list of page layouts. It stays empty until BusinessCardDesigner_Load calls its Load
	''' outside design mode, so the manufacturer and SKU lookup in OpenBusinessCardFromFile depends
	''' on the control having loaded first.
	''' </summary>
	Private myPredefinedPageLayouts As New PredefinedPageLayouts

	Public Function PredefinedPageLayouts() As PredefinedPageLayouts
		Return myPredefinedPageLayouts
	End Function

	''' <summary>
	''' Reads the diagram model's own Modified flag. SaveBusinessCardToFile clears it after writing,
	''' and SetModifiedFlag lets the host set it either way.
	''' </summary>
	Public Function IsCardModified() As Boolean
		Return businessCardDiagram.Model.Modified
	End Function

	Public Sub SetModifiedFlag(ByVal modifiedValue As Boolean)
		businessCardDiagram.Model.Modified = modifiedValue
	End Sub

	Public ReadOnly Property SelectedNodesCount() As Integer
		Get
			Return businessCardDiagram.SelectionList.Count
		End Get
	End Property

	Private _currentPageLayout As PageLayout
	''' <summary>
	''' Assigning a layout sizes the diagram model to match the card. Assigning Nothing stores it
	''' and returns without resizing, so the model keeps its previous width and height.
	''' </summary>
	Public Property CurrentPageLayout() As PageLayout
		Get
			Return _currentPageLayout
		End Get
		Set(ByVal Value As PageLayout)
			_currentPageLayout = Value
			' The field is stored before this check, so after a Nothing assignment the getter
			' returns Nothing and CreateNewBusinessCard and CardAsBitmap would fail on it.
			If Value Is Nothing Then
				Exit Property
			End If

			' *** The layouts are shared: turn one only when its values are not yet as its orientation asks
			If (_currentPageLayout.Orientation = PageLayout.OrientationValue.Landscape) <> _currentPageLayout.LandscapeValuesSet Then
				' Tracing the condition: Landscape with LandscapeValuesSet False gives True <>
				' False, so the call is made; Portrait with it False gives False <> False, so
				' there is no call. The turn happens only when the two disagree, so assigning the
				' same shared layout twice does not turn it back.
				_currentPageLayout.SetLandscapeValues()
			End If

			' This must run after the orientation step so that the model takes the card's width
			' and height as they stand for the chosen orientation.
			SetModelDimensions()
		End Set
	End Property

	Private unitConverter As New Syncfusion.Windows.Forms.Diagram.UnitsConverter
	''' <summary>
	''' Converts the layout's card size, which is held in its own measurement unit, to model pixels,
	''' and sets the rulers to the same unit. A unit other than Inch or Millimeter matches no case
	''' and leaves the model unchanged.
	''' </summary>
	Private Sub SetModelDimensions()
		If Me.CurrentPageLayout Is Nothing Then
			Exit Sub
		End If

		Select Case Me.CurrentPageLayout.MeasurementUnit
			Case PageLayout.MeasurementUnitValue.Inch
				' One pixel is added to each dimension. For example, with a converter working at
				' 96 pixels per inch, a 3.5 inch card gives 336 + 1 = 337 pixels.
				Me.businessCardDiagram.Model.Width = Me.unitConverter.ConvertToPixels(Me.CurrentPageLayout.CardWidth, Syncfusion.Windows.Forms.Diagram.PrintUnits.Inch) + 1.0F
				Me.businessCardDiagram.Model.Height = Me.unitConverter.ConvertToPixels(Me.CurrentPageLayout.CardHeight, Syncfusion.Windows.Forms.Diagram.PrintUnits.Inch) + 1.0F
				Me.businessCardDiagram.View.RulerUnits = Syncfusion.Windows.Forms.Diagram.MeasurementsUnit.Inch
			Case PageLayout.MeasurementUnitValue.Millimeter
				Me.businessCardDiagram.Model.Width = Me.unitConverter.ConvertToPixels(Me.CurrentPageLayout.CardWidth, Syncfusion.Windows.Forms.Diagram.PrintUnits.Millimeters) + 1.0F
				Me.businessCardDiagram.Model.Height = Me.unitConverter.ConvertToPixels(Me.CurrentPageLayout.CardHeight, Syncfusion.Windows.Forms.Diagram.PrintUnits.Millimeters) + 1.0F
				Me.businessCardDiagram.View.RulerUnits = Syncfusion.Windows.Forms.Diagram.MeasurementsUnit.Millimeter
		End Select
	End Sub

	Public Event TextNodeTextChanged(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Diagram.PropertyEventArgs)

#End Region

	''' <summary>
	''' The label is shown in both design mode and run mode. Loading layouts and setting rendering
	''' quality are skipped in the designer, but the tool handler is attached in either mode.
	''' </summary>
	Private Sub BusinessCardDesigner_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Me.lblFullVersionBenefit.Visible = True

		If Not Me.DesignMode Then
			Me.myPredefinedPageLayouts.Load()

			Me.businessCardDiagram.Model.RenderingStyle.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality
			Me.businessCardDiagram.View.Grid.GridStyle = Syncfusion.Windows.Forms.Diagram.GridStyle.Line
		End If

		AddHandler Me.businessCardDiagram.Controller.ToolDeactivate, AddressOf BusinessCardDiagramToolDeactivated
	End Sub

	''' <summary>
	''' Runs when a tool finishes. Selection, move, resize and text tools end here with nothing
	''' changed, so defaults are applied only after a drawing tool has created a node.
	''' </summary>
	Private Sub BusinessCardDiagramToolDeactivated(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Diagram.DiagramController.ToolEventArgs)
		If TypeOf e.Tool Is SelectTool Or TypeOf e.Tool Is MoveTool Or TypeOf e.Tool Is ResizeTool Then
			Exit Sub
		End If

		' *** If the text tool was just deactivated, let's exit the sub
		If TypeOf e.Tool Is Syncfusion.Windows.Forms.Diagram.TextTool Then
			Exit Sub
		End If

		Me.businessCardDiagram.Cursor = System.Windows.Forms.Cursors.Arrow

		' Defaults are applied only when the new drawing leaves exactly one node selected. An
		' empty selection, or more than one node, raises no SelectionChanged event from here.
		If Not Me.businessCardDiagram.SelectionList.Count = 1 Then
			Exit Sub
		End If

		Dim e2 As SelectionChangedEventArgs

		' Open line kinds get shape defaults, text gets text defaults, and closed kinds get
		' filled-shape defaults. A selected node of any other kind passes through all three tests
		' and raises no event.
		If TypeOf Me.businessCardDiagram.SelectionList.Item(0) Is Arc Or TypeOf Me.businessCardDiagram.SelectionList.Item(0) Is Line Or TypeOf Me.businessCardDiagram.SelectionList.Item(0) Is PolyLine Or TypeOf Me.businessCardDiagram.SelectionList.Item(0) Is Curve Then
			Dim theShape As Shape = Me.businessCardDiagram.SelectionList.Item(0)

			GlobalDefinitions.TheDrawingDefaults.SetShapeDefaults(theShape)

			e2 = New SelectionChangedEventArgs
			e2.SelectedNodes = Me.businessCardDiagram.SelectionList

			RaiseEvent SelectionChanged(sender, e2)
		ElseIf TypeOf Me.businessCardDiagram.SelectionList.Item(0) Is TextNode Then
			Dim aTextNode As TextNode = Me.businessCardDiagram.SelectionList.Item(0)

			GlobalDefinitions.TheDrawingDefaults.SetTextDefaults(aTextNode)

			e2 = New SelectionChangedEventArgs
			e2.SelectedNodes = Me.businessCardDiagram.SelectionList

			RaiseEvent SelectionChanged(sender, e2)
		ElseIf TypeOf Me.businessCardDiagram.SelectionList.Item(0) Is Rectangle Or TypeOf Me.businessCardDiagram.SelectionList.Item(0) Is RoundRect Or TypeOf Me.businessCardDiagram.SelectionList.Item(0) Is Ellipse Or TypeOf Me.businessCardDiagram.SelectionList.Item(0) Is ClosedCurve Or TypeOf Me.businessCardDiagram.SelectionList.Item(0) Is Polygon Then
			Dim theFilledShape As FilledShape = Me.businessCardDiagram.SelectionList.Item(0)

			GlobalDefinitions.TheDrawingDefaults.SetFilledShapeDefaults(theFilledShape)

			e2 = New SelectionChangedEventArgs
			e2.SelectedNodes = Me.businessCardDiagram.SelectionList

			RaiseEvent SelectionChanged(sender, e2)
		End If
	End Sub

	Public Sub ActivateTool(ByVal toolName As String)
		Me.businessCardDiagram.ActivateTool(toolName)
	End Sub

#Region " *** Preferences Changed *** "

#Region " Ruler Visibility "

	''' <summary>
	''' Applies the ruler state and also writes it to the XML settings, so the next
	''' LoadBusinessCardDesignerSettings restores it.
	''' </summary>
	Private Sub SetRulersVisibility(ByVal showRulers As Boolean)
		Me.businessCardDiagram.View.VerticalRuler.Visible = showRulers
		Me.businessCardDiagram.View.HorizontalRuler.Visible = showRulers

		' Moving the scroll value up by one and back leaves it where it was but passes it through
		' the scroll bar's change handling before the full refresh.
		Me.businessCardDiagram.HScrollBar.Value += 1
		Me.businessCardDiagram.HScrollBar.Value -= 1
		Me.businessCardDiagram.Refresh()

		GlobalDefinitions.TheXmlSettings.SaveSetting("BRITEREX Business Card Creator", "Application Settings", "rulers", showRulers)
	End Sub

	Private Sub cmdShowRulers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdShowRulers.Click
		' Toggles the rulers. The vertical ruler is read as the state for both, because
		' SetRulersVisibility always sets the two together.
		Me.SetRulersVisibility(Not Me.businessCardDiagram.View.VerticalRuler.Visible)
	End Sub

#End Region

#Region " Grid Visibility "

	''' <summary>
	''' Applies the grid state and saves it, in the same way as the rulers.
	''' </summary>
	Private Sub SetGridVisibility(ByVal showGrid As Boolean)
		Me.businessCardDiagram.View.Grid.Visible = showGrid

		GlobalDefinitions.TheXmlSettings.SaveSetting("BRITEREX Business Card Creator", "Application Settings", "grid", showGrid)
	End Sub

	Private Sub cmdShowGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdShowGrid.Click
		Me.SetGridVisibility(Not Me.businessCardDiagram.View.Grid.Visible)
	End Sub

#End Region

#Region " Quality "

	''' <summary>
	''' HighQuality turns on antialiased drawing, and None turns it off. The choice is saved under
	''' the key that LoadBusinessCardDesignerSettings reads.
	''' </summary>
	Private Sub SetHighQuality(ByVal highQuality As Boolean)
		If highQuality Then
			Me.businessCardDiagram.Model.RenderingStyle.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
		Else
			Me.businessCardDiagram.Model.RenderingStyle.SmoothingMode = Drawing2D.SmoothingMode.None
		End If

		GlobalDefinitions.TheXmlSettings.SaveSetting("BRITEREX Business Card Creator", "Application Settings", "highquality", highQuality)
	End Sub

	Private Sub chkHighQuality_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHighQuality.CheckedChanged
		' Check-state changes raised before the control is created, such as those during designer
		' initialization, are ignored so that they neither apply nor save a value.
		If Not Me.Created Then
			Exit Sub
		End If

		Me.SetHighQuality(Me.chkHighQuality.Checked)
	End Sub

#End Region

#Region " Snap To Grid "

	Private Sub SetSnapToGrid(ByVal snapToGrid As Boolean)
		Me.businessCardDiagram.View.Grid.SnapToGrid = snapToGrid

		GlobalDefinitions.TheXmlSettings.SaveSetting("BRITEREX Business Card Creator", "Application Settings", "snaptogrid", snapToGrid)
	End Sub

	Private Sub chkSnapToGrid_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSnapToGrid.CheckedChanged
		' Uses the same creation guard as the quality check box, so a state change during
		' initialization does not overwrite the saved preference.
		If Not Me.Created Then
			Exit Sub
		End If

		Me.SetSnapToGrid(Me.chkSnapToGrid.Checked)
	End Sub

#End Region

	''' <summary>
	''' Reads the four preferences, using these defaults when a key is missing: rulers off, and
	''' grid, high quality and snap to grid on. Each Set call applies its value and saves it again.
	''' </summary>
	Private Sub LoadBusinessCardDesignerSettings()
		Dim showRulers As Boolean = GlobalDefinitions.TheXmlSettings.GetSetting("BRITEREX Business Card Creator", "Application Settings", "rulers", False)
		Dim showGrid As Boolean = GlobalDefinitions.TheXmlSettings.GetSetting("BRITEREX Business Card Creator", "Application Settings", "grid", True)
		Dim highQuality As Boolean = GlobalDefinitions.TheXmlSettings.GetSetting("BRITEREX Business Card Creator", "Application Settings", "highquality", True)
		Dim snapToGrid As Boolean = GlobalDefinitions.TheXmlSettings.GetSetting("BRITEREX Business Card Creator", "Application Settings", "snaptogrid", True)

		Me.SetRulersVisibility(showRulers)
		Me.SetGridVisibility(showGrid)
		Me.SetHighQuality(highQuality)
		Me.SetSnapToGrid(snapToGrid)
		' The check boxes are synchronized after the values are applied. If this changes their
		' state once the control exists, their handlers apply and save the same value a second
		' time.
		Me.chkHighQuality.Checked = highQuality
		Me.chkSnapToGrid.Checked = snapToGrid
	End Sub

#Region " Zoom Functions "

	Private Sub sbrZoom_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles sbrZoom.Scroll
		' The bar takes the new value only after this event, so it is set here first.
		Me.sbrZoom.Value = e.NewValue
		Me.RefreshDiagramForZoom()
	End Sub

	''' <summary>
	''' Steps the zoom down by the shared large change and clamps it at the bar's minimum. For
	''' example, if the step were 25 and the minimum 10, a value of 20 would become 10 rather than
	''' -5.
	''' </summary>
	Private Sub cmdZoomOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdZoomOut.Click
		Dim zlValue As Integer = Me.sbrZoom.Value
		zlValue -= GlobalDefinitions.ZOOM_LARGE_CHANGE
		If zlValue < Me.sbrZoom.Minimum Then
			zlValue = Me.sbrZoom.Minimum
		End If
		Me.sbrZoom.Value = zlValue

		Me.RefreshDiagramForZoom()
	End Sub

	''' <summary>
	''' The scroll bar value is the single source of the zoom: it becomes the magnification
	''' percentage on both axes and the text shown in the box, so 150 gives a Size of 150 by 150 and
	''' "150%".
	''' </summary>
	Private Sub RefreshDiagramForZoom()
		Me.businessCardDiagram.View.Magnification = New Size(Me.sbrZoom.Value, Me.sbrZoom.Value)

		Me.businessCardDiagram.View.Refresh()
		Me.businessCardDiagram.Refresh()

		Me.txtZoomLevel.Text = Me.sbrZoom.Value & "%"
		Me.txtZoomLevel.Refresh()
	End Sub

	''' <summary>
	''' Mirrors the zoom-out handler, clamping at the maximum instead of the minimum.
	''' </summary>
	Private Sub cmdZoomIn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdZoomIn.Click
		Dim zlValue As Integer = Me.sbrZoom.Value
		zlValue += GlobalDefinitions.ZOOM_LARGE_CHANGE
		If zlValue > Me.sbrZoom.Maximum Then
			zlValue = Me.sbrZoom.Maximum
		End If
		Me.sbrZoom.Value = zlValue

		Me.RefreshDiagramForZoom()
	End Sub

	''' <summary>
	''' Returns to 100 percent and moves the view origin back to the top-left corner of the card.
	''' </summary>
	Private Sub cmdZoomActualSize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdZoomActualSize.Click
		Me.sbrZoom.Value = 100

		Me.businessCardDiagram.View.Origin = New PointF(0, 0)

		Me.RefreshDiagramForZoom()
	End Sub

#End Region

#End Region

#Region " Event Handlers: MS Diagram "

	''' <summary>
	''' Forwards the diagram's own selection changes as this control's SelectionChanged event,
	''' passing the diagram's current selection list rather than the collection from the event
	''' arguments.
	''' </summary>
	Private Sub businessCardDiagram_SelectionChanged(ByVal sender As Object, ByVal evtArgs As Syncfusion.Windows.Forms.Diagram.NodeCollectionEventArgs) Handles businessCardDiagram.SelectionChanged
		Dim e As New SelectionChangedEventArgs
		e.SelectedNodes = Me.businessCardDiagram.SelectionList

		RaiseEvent SelectionChanged(sender, e)
	End Sub

#End Region

#Region " Events Forwarded from MS Diagram "

	''' <summary>
	''' Carries the selection to the host. Every raiser in this class fills SelectedNodes with the
	''' diagram's SelectionList.
	''' </summary>
	Public Class SelectionChangedEventArgs
		Inherits System.EventArgs

		Private _selectedNodes As Syncfusion.Windows.Forms.Diagram.NodeCollection
		Public Property SelectedNodes() As Syncfusion.Windows.Forms.Diagram.NodeCollection
			Get
				Return Me._selectedNodes
			End Get
			Set(ByVal Value As Syncfusion.Windows.Forms.Diagram.NodeCollection)
				Me._selectedNodes = Value
			End Set
		End Property
	End Class
	Public Event SelectionChanged(ByVal sender As Object, ByVal e As SelectionChangedEventArgs)

#End Region

	''' <summary>
	''' Copies the layout's manufacturer, SKU and orientation into the model before the binary save,
	''' so that opening the file can find the same layout again. CurrentPageLayout must be set
	''' before this is called.
	''' </summary>
	Public Sub SaveBusinessCardToFile(ByVal fileName As String)
		CType(Me.businessCardDiagram.Model, BusinessCardModelClass).ManufacturerName = Me.CurrentPageLayout.ManufacturerName
		CType(Me.businessCardDiagram.Model, BusinessCardModelClass).ProductSKU = Me.CurrentPageLayout.ProductSKU
		CType(Me.businessCardDiagram.Model, BusinessCardModelClass).Orientation = Me.CurrentPageLayout.Orientation
		Me.businessCardDiagram.SaveBinary(fileName)
		' Clears the modified flag only after SaveBinary has returned, so a save that throws
		' leaves the card marked as modified.
		Me.businessCardDiagram.Model.Modified = False
	End Sub

	Public Sub OpenBusinessCardFromFile(ByVal fileName As String)
		Me.businessCardDiagram.LoadBinary(fileName)

		' The layout is looked up from the values saved in the file. Its orientation is then
		' written onto the shared layout object, which changes that layout for every later user of
		' the list.
		Dim pageLayoutFromFile As PageLayout = Me.myPredefinedPageLayouts.GetPageLayoutByManufacturerNameAndSKU(CType(Me.businessCardDiagram.Model, BusinessCardModelClass).ManufacturerName, CType(Me.businessCardDiagram.Model, BusinessCardModelClass).ProductSKU)
		pageLayoutFromFile.Orientation = CType(Me.businessCardDiagram.Model, BusinessCardModelClass).Orientation
		' Assigning through the property, instead of the field, turns the layout to match the
		' orientation if needed and resizes the model to the card.
		Me.CurrentPageLayout = pageLayoutFromFile

		Me.businessCardDiagram.View.Grid.GridStyle = Syncfusion.Windows.Forms.Diagram.GridStyle.Line
		Me.businessCardDiagram.View.Grid.DashStyle = Drawing2D.DashStyle.Solid
		Me.businessCardDiagram.View.Grid.Color = Color.LightGray

		' Loading a file brings its own grid and view settings. These lines replace them with the
		' fixed grid look and the user's saved preferences, and reset the magnification to 100.
		Me.LoadBusinessCardDesignerSettings()
		Me.businessCardDiagram.View.Magnification = New Size(100, 100)
	End Sub

	''' <summary>
	''' Starts an empty card based on the current layout. CurrentPageLayout must be set first,
	''' because the layout's identity is copied into the model here.
	''' </summary>
	Public Sub CreateNewBusinessCard()
		Me.LoadBusinessCardDesignerSettings()
		Me.businessCardDiagram.Model.Clear()
		Me.businessCardDiagram.Refresh()

		CType(Me.businessCardDiagram.Model, BusinessCardModelClass).ManufacturerName = Me.CurrentPageLayout.ManufacturerName
		CType(Me.businessCardDiagram.Model, BusinessCardModelClass).ProductSKU = Me.CurrentPageLayout.ProductSKU
		CType(Me.businessCardDiagram.Model, BusinessCardModelClass).Orientation = Me.CurrentPageLayout.Orientation

		' Model.Clear empties the nodes, but the background texture is cleared and disposed
		' separately here.
		Me.ClearCardBackground()
	End Sub

#Region " *** These methods act on the currently selected node[s] *** "

	''' <summary>
	''' Each method in this region hands the diagram's current selection to one controller or
	''' diagram call, and each does nothing useful when nothing is selected.
	''' </summary>
	Public Sub DoSendToBack()
		Me.businessCardDiagram.Controller.SendToBack()
	End Sub

	Public Sub DoSendBackward()
		Me.businessCardDiagram.Controller.SendBackward()
	End Sub

	Public Sub DoBringForward()
		Me.businessCardDiagram.Controller.BringForward()
	End Sub

	Public Sub DoBringToFront()
		Me.businessCardDiagram.Controller.BringToFront()
	End Sub

	Public Sub SameWidth()
		Me.businessCardDiagram.Controller.SameWidth()
	End Sub

	Public Sub SameHeight()
		Me.businessCardDiagram.Controller.SameHeight()
	End Sub

	Public Sub SameSize()
		Me.businessCardDiagram.Controller.SameSize()
	End Sub

	Public Sub AlignLefts()
		Me.businessCardDiagram.AlignLeft()
	End Sub

	Public Sub AlignCenters()
		Me.businessCardDiagram.AlignCenter()
	End Sub

	Public Sub AlignRights()
		Me.businessCardDiagram.AlignRight()
	End Sub

	Public Sub AlignTops()
		Me.businessCardDiagram.AlignTop()
	End Sub

	Public Sub AlignMiddles()
		Me.businessCardDiagram.AlignMiddle()
	End Sub

	Public Sub AlignBottoms()
		Me.businessCardDiagram.AlignBottom()
	End Sub

	''' <summary>
	''' Exceptions from the flip and rotate calls are swallowed in all four methods, so a failed
	''' operation leaves the card unchanged and reports nothing to the caller.
	''' </summary>
	Public Sub FlipHorizontal()
		Try
			Me.businessCardDiagram.FlipHorizontal()
		Catch ex As Exception

		End Try
	End Sub

	Public Sub FlipVertical()
		Try
			Me.businessCardDiagram.FlipVertical()
		Catch ex As Exception

		End Try
	End Sub

	Public Sub RotateRight()
		Try
			' Rotates by 90 degrees; RotateLeft uses -90.
			Me.businessCardDiagram.Rotate(90)
		Catch ex As Exception

		End Try
	End Sub

	Public Sub RotateLeft()
		Try
			Me.businessCardDiagram.Rotate(-90)
		Catch ex As Exception

		End Try
	End Sub

#End Region

	''' <summary>
	''' These checks let the host enable or disable its commands by asking the diagram directly; the
	''' class keeps no state for them.
	''' </summary>
	Public Function CanUndo() As Boolean
		Return Me.businessCardDiagram.CanUndo
	End Function

	Public Function CanRedo() As Boolean
		Return Me.businessCardDiagram.CanRedo
	End Function

	Public Function CanCut() As Boolean
		Return Me.businessCardDiagram.CanCut
	End Function

	Public Function CanCopy() As Boolean
		Return Me.businessCardDiagram.CanCopy
	End Function

	Public Function CanPaste() As Boolean
		Return Me.businessCardDiagram.CanPaste
	End Function

#Region " These methods correspond to menu options and toolbar buttons in the BRITEREX Business Card Creator app "

	Public Sub Undo()
		Me.businessCardDiagram.UndoCommand()
	End Sub

	Public Sub Redo()
		Me.businessCardDiagram.RedoCommand()
	End Sub

	Public Sub Cut()
		Me.businessCardDiagram.Cut()
	End Sub

	Public Sub Copy()
		Me.businessCardDiagram.Copy()
	End Sub

	Public Sub Paste()
		Me.businessCardDiagram.Paste()
	End Sub

	Public Sub Delete()
		Me.businessCardDiagram.Delete()
	End Sub

	Public Sub SelectAll()
		Me.businessCardDiagram.SelectAll()
	End Sub

#End Region

	''' <summary>
	''' Draws a white card-sized bitmap at the model's pixel size with a one-pixel black border. The
	''' width and height are truncated by CInt.
	''' </summary>
	Public Function CardOutlineBitmap() As Bitmap
		Dim cardbitmap As New Bitmap(CInt(Me.businessCardDiagram.Model.Width), CInt(Me.businessCardDiagram.Model.Height))
		Dim graphicsObj As Graphics = Graphics.FromImage(cardbitmap)
		graphicsObj.FillRectangle(System.Drawing.Brushes.White, 0, 0, cardbitmap.Width, cardbitmap.Height)
		' A pen rectangle of width w covers w + 1 pixels, so 1 is subtracted to keep the right and
		' bottom edges inside the bitmap.
		graphicsObj.DrawRectangle(System.Drawing.Pens.Black, 0, 0, cardbitmap.Width - 1, cardbitmap.Height - 1)
		graphicsObj.Dispose()

		Return cardbitmap
	End Function

	' *** The evaluation version marks every card it prints or saves as a graphic with this text
	Private Const EVALUATION_WATERMARK As String = "EVALUATION VERSION"

	''' <summary>
	''' The card drawn at the given dpi: its size in pixels is the layout's card size times the
	''' resolution, and the bitmap carries that resolution so that it prints at the card's real size.
	''' The preview (96 dpi) also shows the card's edge, so the cards can be told apart on the sheet.
	''' </summary>
	Public Function CardAsBitmap(ByVal resolution As Single, ByVal preview As Boolean) As Bitmap
		' A resolution of zero or less falls back to the print resolution.
		If resolution <= 0 Then
			resolution = GlobalDefinitions.PRINT_DPI
		End If

		' The layout stores the card size in its own unit, so millimetres are turned into inches.
		' For example, 85 mm / 25.4 = 3.346 inches, which at 300 dpi becomes Round(1003.9) = 1004
		' pixels.
		Dim cardWidthInInches As Single = Me.CurrentPageLayout.CardWidth
		Dim cardHeightInInches As Single = Me.CurrentPageLayout.CardHeight
		If Me.CurrentPageLayout.MeasurementUnit = PageLayout.MeasurementUnitValue.Millimeter Then
			cardWidthInInches = cardWidthInInches / 25.4F
			cardHeightInInches = cardHeightInInches / 25.4F
		End If

		Dim cardbitmap As New Bitmap(CInt(Math.Round(cardWidthInInches * resolution)), CInt(Math.Round(cardHeightInInches * resolution)))
		cardbitmap.SetResolution(resolution, resolution)

		Dim graphicsObj As Graphics = Graphics.FromImage(cardbitmap)
		graphicsObj.FillRectangle(System.Drawing.Brushes.White, 0, 0, cardbitmap.Width, cardbitmap.Height)

		' *** The model is measured in screen pixels (96 dpi)
		graphicsObj.ScaleTransform(resolution / GlobalDefinitions.SCREEN_DPI, resolution / GlobalDefinitions.SCREEN_DPI)
		Me.businessCardDiagram.Model.Draw(graphicsObj)
		' The transform is reset so that the preview border and the watermark are drawn in bitmap
		' pixels, not in model units.
		graphicsObj.ResetTransform()

		If preview Then
			graphicsObj.DrawRectangle(System.Drawing.Pens.DarkGray, 0, 0, cardbitmap.Width - 1, cardbitmap.Height - 1)
		End If

		' The watermark is drawn last, on top of both the card and the preview border.
		Me.DrawWatermark(graphicsObj, cardbitmap.Width, cardbitmap.Height)
		graphicsObj.Dispose()

		Return cardbitmap
	End Function

	''' <summary>
	''' Fits the watermark text along the diagonal. For example, a 1050 by 600 card has a diagonal
	''' of sqrt(1050² + 600²) ≈ 1209.3 pixels and an angle of atan2(600, 1050) ≈ 29.7 degrees.
	''' </summary>
	Private Sub DrawWatermark(ByVal graphicsObj As Graphics, ByVal width As Integer, ByVal height As Integer)
		' *** The text runs along the card's diagonal and fills most of it
		Dim diagonal As Single = CSng(Math.Sqrt(width * width + height * height))
		Dim angle As Single = CSng(Math.Atan2(height, width) * 180.0 / Math.PI)

		Dim watermarkFont As New Font("Arial", 100.0F, System.Drawing.FontStyle.Bold, GraphicsUnit.Pixel)
		' The text is measured once at 100 pixels. Because its width scales linearly with the
		' size, 100 × 80% of the diagonal / width gives the size at which it spans 80% of the
		' diagonal. If the text measured 1000 pixels, the size would be 96.7, then capped at
		' height / 3 = 200.
		Dim textSize As SizeF = graphicsObj.MeasureString(EVALUATION_WATERMARK, watermarkFont)
		Dim fontSize As Single = Math.Min(100.0F * diagonal * 0.8F / textSize.Width, height / 3.0F)
		watermarkFont.Dispose()
		' The size is kept at least 1 pixel, so a card with a tiny height or diagonal still gets a
		' valid font.
		watermarkFont = New Font("Arial", Math.Max(fontSize, 1.0F), System.Drawing.FontStyle.Bold, GraphicsUnit.Pixel)

		Dim centered As New StringFormat
		centered.Alignment = StringAlignment.Center
		centered.LineAlignment = StringAlignment.Center

		Dim watermarkBrush As New SolidBrush(Color.FromArgb(96, Color.Gray))

		graphicsObj.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
		' Moves the origin to the card's centre and rotates by minus the angle, so the text is
		' centred there and rises from the bottom-left corner toward the top-right.
		graphicsObj.TranslateTransform(width / 2.0F, height / 2.0F)
		graphicsObj.RotateTransform(-angle)
		graphicsObj.DrawString(EVALUATION_WATERMARK, watermarkFont, watermarkBrush, 0, 0, centered)
		' Resets the transform on the caller's Graphics before returning, so later drawing is not
		' rotated.
		graphicsObj.ResetTransform()

		watermarkBrush.Dispose()
		centered.Dispose()
		watermarkFont.Dispose()
	End Sub

	''' <summary>
	''' Returns a new bitmap holding the top-left Width by Height region of the input, in the
	''' input's pixel format. Note that the parameters are given as height, then width. The input
	''' bitmap itself is left untouched, since only a copy of it is drawn from.
	''' </summary>
	Public Function Crop(ByVal inputImage As Bitmap, ByVal Height As Integer, ByVal Width As Integer) As Bitmap
		Try
			Dim myCopy As New Bitmap(inputImage)
			Dim target As New System.Drawing.Rectangle(0, 0, Width, Height)
			Dim dest As New System.Drawing.Rectangle(0, 0, Width, Height)
			Dim myBitmap As New Bitmap(target.Width, target.Height, myCopy.PixelFormat)
			Dim myGraphic As Graphics = Graphics.FromImage(myBitmap)
			myGraphic.DrawImage(myCopy, dest, target.X, target.Y, target.Width, target.Height, GraphicsUnit.Pixel)
			myGraphic.Dispose()
			myCopy.Dispose()
			Return myBitmap

		Catch Ex As Exception
			Throw Ex
		End Try
	End Function

	''' <summary>
	''' Replaces any current background. The old texture is disposed first, and passing Nothing
	''' leaves the card with no texture.
	''' </summary>
	Public Sub SetBackgroundImage(ByVal imageToUse As Image)
		Me.ClearCardBackground()

		If imageToUse Is Nothing Then
			Exit Sub
		End If

		Me.businessCardDiagram.Model.BackgroundStyle.Type = Syncfusion.Windows.Forms.Diagram.BackgroundStyleType.Texture
		' The texture is a new thumbnail image sized to the model, so the background matches the
		' card's pixel size. The caller keeps imageToUse and is responsible for it.
		Me.businessCardDiagram.Model.BackgroundStyle.Texture = imageToUse.GetThumbnailImage(Me.businessCardDiagram.Model.Width, Me.businessCardDiagram.Model.Height, Nothing, IntPtr.Zero)
	End Sub

	''' <summary>
	''' Disposes the current texture before dropping it. Any Image obtained earlier from
	''' BusinessCardBackground becomes unusable after this runs.
	''' </summary>
	Private Sub ClearCardBackground()
		If Not Me.businessCardDiagram.Model.BackgroundStyle.Texture Is Nothing Then
			Me.businessCardDiagram.Model.BackgroundStyle.Texture.Dispose()
		End If

		Me.businessCardDiagram.Model.BackgroundStyle.Texture = Nothing
	End Sub

	Public Sub InsertPicture()
		Me.businessCardDiagram.InsertImage()
	End Sub

#Region " Diagram Drag and Drop "

	''' <summary>
	''' Accepts only tree nodes or diagram drag data, as a copy; for any other data the effect stays
	''' at its default.
	''' </summary>
	Private Sub businessCardDiagram_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles businessCardDiagram.DragEnter
		If e.Data.GetDataPresent(GetType(Infragistics.Win.UltraWinTree.UltraTreeNode)) Or e.Data.GetDataPresent(GetType(Syncfusion.Windows.Forms.Diagram.DragDropData)) Then
			e.Effect = DragDropEffects.Copy
		End If
	End Sub

	Private Sub businessCardDiagram_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles businessCardDiagram.DragDrop
		' The drop coordinates arrive in screen space and are first made relative to the diagram
		' control.
		Dim pointToDrop As Point = Me.businessCardDiagram.PointToClient(New System.Drawing.Point(e.X, e.Y))

		If e.Data.GetDataPresent(GetType(Infragistics.Win.UltraWinTree.UltraTreeNode)) Then
			Dim nodeToInsert As Infragistics.Win.UltraWinTree.UltraTreeNode = e.Data.GetData(GetType(Infragistics.Win.UltraWinTree.UltraTreeNode))

			Dim textNodeToInsert As New TextNode
			textNodeToInsert.Text = nodeToInsert.Text
			textNodeToInsert.SizeToText(New System.Drawing.SizeF(0, 0))
			textNodeToInsert.Location = Me.businessCardDiagram.View.DeviceToView(pointToDrop)
			' Undoes the zoom. For example, at 200 percent magnification a point of (300, 100)
			' becomes (150, 50).
			textNodeToInsert.Location = New PointF(textNodeToInsert.Location.X / (Me.businessCardDiagram.View.Magnification.Width / 100.0F), textNodeToInsert.Location.Y / (Me.businessCardDiagram.View.Magnification.Height / 100.0F))
			' Keeps the new text inside the card. For example, with a card 337 wide, a node 100
			' wide and X = 300, the sum 400 ≥ 337, so X becomes 337 − 100 − 1 = 236.
			If textNodeToInsert.Location.X + textNodeToInsert.Width >= Me.businessCardDiagram.Model.Width Then
				textNodeToInsert.Location = New PointF(Me.businessCardDiagram.Model.Width - textNodeToInsert.Width - 1.0F, textNodeToInsert.Location.Y)
			End If
			If textNodeToInsert.Location.Y + textNodeToInsert.Height >= Me.businessCardDiagram.Model.Height Then
				textNodeToInsert.Location = New PointF(textNodeToInsert.Location.X, Me.businessCardDiagram.Model.Height - textNodeToInsert.Height - 1.0F)
			End If

			Me.InsertTextNodeAtPointInView(textNodeToInsert, textNodeToInsert.Location)

			Me.businessCardDiagram.Refresh()

			Me.businessCardDiagram.SelectionList.Clear()
			Me.businessCardDiagram.SelectionList.Add(textNodeToInsert)

			Dim theTextNode As TextNode
			theTextNode = Me.businessCardDiagram.SelectionList.Item(0)

			GlobalDefinitions.TheDrawingDefaults.SetTextDefaults(theTextNode)

			Dim e2 As New SelectionChangedEventArgs
			e2.SelectedNodes = Me.businessCardDiagram.SelectionList

			RaiseEvent SelectionChanged(sender, e2)
		Else
			' A non-tree drop comes from the diagram's own drag data. This branch expects the
			' dropped item to be the first selected node and to be a Symbol, and gives defaults to
			' its first child.
			Dim theFilledShape As FilledShape = CType(Me.businessCardDiagram.SelectionList.Item(0), Symbol).GetChild(0)

			GlobalDefinitions.TheDrawingDefaults.SetFilledShapeDefaults(theFilledShape)

			Dim e2 As New SelectionChangedEventArgs
			e2.SelectedNodes = Me.businessCardDiagram.SelectionList

			RaiseEvent SelectionChanged(sender, e2)
		End If
	End Sub

	''' <summary>
	''' The command takes its location in device coordinates, so the view point is converted first.
	''' Running it as a controller command makes the insertion part of the diagram's command
	''' handling. Defaults are applied afterwards, to the symbol's first child.
	''' </summary>
	Private Sub InsertSymbolAtPointInView(ByVal symbolToInsert As Symbol, ByVal pointToInsertAt As PointF)
		Dim cmd As Syncfusion.Windows.Forms.Diagram.InsertNodesCmd
		cmd = New Syncfusion.Windows.Forms.Diagram.InsertNodesCmd
		cmd.Nodes.Add(symbolToInsert)
		cmd.Location = Me.businessCardDiagram.View.ViewToDeviceF(pointToInsertAt)
		Me.businessCardDiagram.Controller.ExecuteCommand(cmd)

		Dim theFilledShape As FilledShape = symbolToInsert.GetChild(0)
		GlobalDefinitions.TheDrawingDefaults.SetFilledShapeDefaults(theFilledShape)

		Me.businessCardDiagram.SelectionList.Clear()
		Me.businessCardDiagram.SelectionList.Add(symbolToInsert)
	End Sub

	Public Sub InsertSymbolAtCenter(ByVal symbolToInsert As Symbol)
		' Centres the symbol: for a 337 by 193 card and a 100 by 50 symbol, the point is (118.5,
		' 71.5).
		Dim pointToInsertAt As PointF = New PointF((Me.businessCardDiagram.Model.Width / 2.0F) - (symbolToInsert.Width / 2.0F), (Me.businessCardDiagram.Model.Height / 2.0F) - (symbolToInsert.Height / 2.0F))
		Me.InsertSymbolAtPointInView(symbolToInsert, pointToInsertAt)
	End Sub

	''' <summary>
	''' Builds a text node from the tree node's text, sized to fit that text, and centres it the
	''' same way symbols are centred. Defaults are applied after insertion, and the node is then
	''' made the only selection.
	''' </summary>
	Public Sub InsertTextNodeAtCenter(ByVal nodeToInsert As Infragistics.Win.UltraWinTree.UltraTreeNode)
		Dim textNodeToInsert As New TextNode
		textNodeToInsert.Text = nodeToInsert.Text
		textNodeToInsert.SizeToText(New System.Drawing.SizeF(0, 0))
		Dim pointToInsertAt As PointF = New PointF((Me.businessCardDiagram.Model.Width / 2.0F) - (textNodeToInsert.Width / 2.0F), (Me.businessCardDiagram.Model.Height / 2.0F) - (textNodeToInsert.Height / 2.0F))
		Me.InsertTextNodeAtPointInView(textNodeToInsert, pointToInsertAt)

		GlobalDefinitions.TheDrawingDefaults.SetTextDefaults(textNodeToInsert)

		Me.businessCardDiagram.SelectionList.Clear()
		Me.businessCardDiagram.SelectionList.Add(textNodeToInsert)
	End Sub

	Private Sub InsertTextNodeAtPointInView(ByVal textNodeToInsert As TextNode, ByVal pointToInsertAt As PointF)
		Dim cmd As Syncfusion.Windows.Forms.Diagram.InsertNodesCmd
		cmd = New Syncfusion.Windows.Forms.Diagram.InsertNodesCmd
		cmd.Nodes.Add(textNodeToInsert)
		cmd.Location = Me.businessCardDiagram.View.ViewToDeviceF(pointToInsertAt)
		Me.businessCardDiagram.Controller.ExecuteCommand(cmd)
	End Sub

	''' <summary>
	''' Asks for one existing picture file. The dialog is disposed on every path out of this method.
	''' </summary>
	Friend Sub InsertPictureAtCenter()
		' *** Select the image file to insert
		Dim openFileDialog1 As New OpenFileDialog

		openFileDialog1.Filter = "Windows Bitmaps (*.bmp)|*.bmp|JPEG files (*.jpg)|*.jpg|Graphics Interchange Format files (*.gif)|*.gif|Portable Network Graphics files (*.png)|*.png|Enhanced Metafiles (*.emf)|*.emf|Windows Metafiles (*.wmf)|*.wmf"

		openFileDialog1.RestoreDirectory = True
		openFileDialog1.CheckFileExists = True
		openFileDialog1.CheckPathExists = True
		openFileDialog1.Multiselect = False

		If openFileDialog1.ShowDialog() = DialogResult.Cancel Then
			openFileDialog1.Dispose()
			Exit Sub
		End If

		If openFileDialog1.FileName = "" Then
			openFileDialog1.Dispose()
			Exit Sub
		End If

		Dim theFileExtension As String
		' Only the last three characters of the name are compared, lower-cased, so a file whose
		' name does not end in one of the six listed extensions inserts nothing.
		theFileExtension = openFileDialog1.FileName.Substring(openFileDialog1.FileName.Length - 3).ToLower

		If theFileExtension = "bmp" OrElse theFileExtension = "jpg" OrElse theFileExtension = "gif" OrElse theFileExtension = "png" Then
			Me.InsertBitmapNodeAtCenter(openFileDialog1.FileName)
		ElseIf theFileExtension = "emf" OrElse theFileExtension = "wmf" Then
			Me.InsertMetafileNodeAtCenter(openFileDialog1.FileName)
		End If
		openFileDialog1.Dispose()
	End Sub

	''' <summary>
	''' A file that cannot be loaded shows a message and adds nothing to the card.
	''' </summary>
	Private Sub InsertBitmapNodeAtCenter(ByVal fileName As String)
		Dim bitmapNodeToInsert As Syncfusion.Windows.Forms.Diagram.BitmapNode
		Try
			bitmapNodeToInsert = New Syncfusion.Windows.Forms.Diagram.BitmapNode(fileName)
		Catch ex As Exception
			MessageBox.Show("There was an error loading this picture. Please make sure that you have selected a valid picture file.", "Error loading picture", MessageBoxButtons.OK)
			Exit Sub
		End Try

		' Each pass shrinks the picture to fit the width, then the height, keeping its aspect
		' ratio and leaving it 2 pixels inside the card. For example, 674 by 386 on a 337 by 193
		' card: wm = 674 − 337 + 2 = 339 and hm = 0.5727 × 339 ≈ 194.2, giving about 335 by 191.8,
		' which already fits.
		For i As Integer = 0 To 1
			Dim rat As Single
			Dim hm As Single
			Dim wm As Single
			If bitmapNodeToInsert.Width > Me.businessCardDiagram.Model.Width Then
				rat = bitmapNodeToInsert.Height / bitmapNodeToInsert.Width
				wm = bitmapNodeToInsert.Width - Me.businessCardDiagram.Model.Width + 2.0F
				hm = rat * wm
				bitmapNodeToInsert.Width -= wm
				bitmapNodeToInsert.Height -= hm
			End If

			If bitmapNodeToInsert.Height > Me.businessCardDiagram.Model.Height Then
				rat = bitmapNodeToInsert.Width / bitmapNodeToInsert.Height
				hm = bitmapNodeToInsert.Height - Me.businessCardDiagram.Model.Height + 2.0F
				wm = rat * hm
				bitmapNodeToInsert.Height -= hm
				bitmapNodeToInsert.Width -= wm
			End If
		Next i

		' The picture is centred after scaling, using its final size.
		Dim pointToInsertAt As PointF = New PointF((Me.businessCardDiagram.Model.Width / 2.0F) - (bitmapNodeToInsert.Width / 2.0F), (Me.businessCardDiagram.Model.Height / 2.0F) - (bitmapNodeToInsert.Height / 2.0F))

		Dim cmd As Syncfusion.Windows.Forms.Diagram.InsertNodesCmd
		cmd = New Syncfusion.Windows.Forms.Diagram.InsertNodesCmd
		cmd.Nodes.Add(bitmapNodeToInsert)
		cmd.Location = Me.businessCardDiagram.View.ViewToDeviceF(pointToInsertAt)
		Me.businessCardDiagram.Controller.ExecuteCommand(cmd)

		Me.businessCardDiagram.Refresh()
	End Sub

	''' <summary>
	''' Follows the same steps as InsertBitmapNodeAtCenter, for metafile nodes.
	''' </summary>
	Private Sub InsertMetafileNodeAtCenter(ByVal fileName As String)
		Dim metafileNodeToInsert As Syncfusion.Windows.Forms.Diagram.MetafileNode
		Try
			metafileNodeToInsert = New Syncfusion.Windows.Forms.Diagram.MetafileNode(fileName)
		Catch ex As Exception
			MessageBox.Show("There was an error loading this picture. Please make sure that you have selected a valid picture file.", "Error loading picture", MessageBoxButtons.OK)
			Exit Sub
		End Try

		' Uses the same two-pass proportional fit as bitmaps, leaving a 2-pixel margin inside the
		' card.
		For i As Integer = 0 To 1
			Dim rat As Single
			Dim hm As Single
			Dim wm As Single
			If metafileNodeToInsert.Width > Me.businessCardDiagram.Model.Width Then
				rat = metafileNodeToInsert.Height / metafileNodeToInsert.Width
				wm = metafileNodeToInsert.Width - Me.businessCardDiagram.Model.Width + 2.0F
				hm = rat * wm
				metafileNodeToInsert.Width -= wm
				metafileNodeToInsert.Height -= hm
			End If

			If metafileNodeToInsert.Height > Me.businessCardDiagram.Model.Height Then
				rat = metafileNodeToInsert.Width / metafileNodeToInsert.Height
				hm = metafileNodeToInsert.Height - Me.businessCardDiagram.Model.Height + 2.0F
				wm = rat * hm
				metafileNodeToInsert.Height -= hm
				metafileNodeToInsert.Width -= wm
			End If
		Next i

		Dim pointToInsertAt As PointF = New PointF((Me.businessCardDiagram.Model.Width / 2.0F) - (metafileNodeToInsert.Width / 2.0F), (Me.businessCardDiagram.Model.Height / 2.0F) - (metafileNodeToInsert.Height / 2.0F))

		Dim cmd As Syncfusion.Windows.Forms.Diagram.InsertNodesCmd
		cmd = New Syncfusion.Windows.Forms.Diagram.InsertNodesCmd
		cmd.Nodes.Add(metafileNodeToInsert)
		cmd.Location = Me.businessCardDiagram.View.ViewToDeviceF(pointToInsertAt)
		Me.businessCardDiagram.Controller.ExecuteCommand(cmd)

		Me.businessCardDiagram.Refresh()
	End Sub

#End Region

	''' <summary>
	''' Forwards text edits only while exactly one node is selected. A "Text" change made with
	''' several nodes selected, or none, is not forwarded.
	''' </summary>
	Private Sub businessCardDiagram_PropertyChanged(ByVal sender As Object, ByVal evtArgs As Syncfusion.Windows.Forms.Diagram.PropertyEventArgs) Handles businessCardDiagram.PropertyChanged
		If evtArgs.PropertyName = "Text" AndAlso Me.businessCardDiagram.SelectionList.Count = 1 Then
			RaiseEvent TextNodeTextChanged(sender, evtArgs)
		End If
	End Sub

	Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
		' Handles only the Windows key-down and system-key-down messages. An arrow key nudges the
		' selection when one exists, and the key still goes on to the base processing.
		If msg.Msg = &H100 Or msg.Msg = &H104 Then
			Select Case keyData
				Case System.Windows.Forms.Keys.Down
					If Me.businessCardDiagram.SelectionList.Count > 0 Then
						Me.businessCardDiagram.NudgeDown()
					End If
				Case System.Windows.Forms.Keys.Up
					If Me.businessCardDiagram.SelectionList.Count > 0 Then
						Me.businessCardDiagram.NudgeUp()
					End If
				Case System.Windows.Forms.Keys.Left
					If Me.businessCardDiagram.SelectionList.Count > 0 Then
						Me.businessCardDiagram.NudgeLeft()
					End If
				Case System.Windows.Forms.Keys.Right
					If Me.businessCardDiagram.SelectionList.Count > 0 Then
						Me.businessCardDiagram.NudgeRight()
					End If
			End Select
		End If

		Return MyBase.ProcessCmdKey(msg, keyData)
	End Function

	''' <summary>
	''' Applies one property change to the given nodes through the controller. A null or empty node
	''' list does nothing.
	''' </summary>
	Public Sub ChangeNodeProperty(ByVal e As PropertiesControl.PropertyChangedEventArgs)
		Dim cmd As SetPropertyCmd = New SetPropertyCmd

		If e.Nodes Is Nothing Then
			Exit Sub
		End If
		If e.Nodes.Count = 0 Then
			Exit Sub
		End If

		Dim i As Integer
		' Each Symbol in the list is replaced, in the caller's own collection, by its first child,
		' so the property is set on the shape inside the symbol rather than on the symbol.
		For i = 0 To e.Nodes.Count - 1
			If TypeOf e.Nodes.Item(i) Is Symbol Then
				e.Nodes.Item(i) = CType(e.Nodes.Item(i), Symbol).GetChild(0)
			End If
		Next

		cmd.Nodes.Add(e.Nodes)

		cmd.PropertyName = e.PropertyName
		cmd.PropertyValue = e.PropertyValue

		Me.businessCardDiagram.Controller.ExecuteCommand(cmd)
	End Sub

	''' <summary>
	''' Asks the controller to update every view, then repaints the control itself.
	''' </summary>
	Public Sub UpdateAllViews()
		Me.businessCardDiagram.Controller.UpdateAllViews()
		Me.businessCardDiagram.Refresh()
	End Sub

	''' <summary>
	''' Returns the texture that the model holds, not a copy. ClearCardBackground or
	''' SetBackgroundImage will dispose it.
	''' </summary>
	Public Function BusinessCardBackground() As Image
		Return Me.businessCardDiagram.Model.BackgroundStyle.Texture
	End Function

End Class
