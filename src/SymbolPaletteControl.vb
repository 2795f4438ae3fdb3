Imports System.IO
Imports System.ComponentModel
Imports System.Runtime.Serialization.Formatters.Soap
Imports Infragistics.Win.UltraWinToolbars
Imports Syncfusion.Windows.Forms.Diagram
Imports Syncfusion.Runtime.Serialization
Imports Syncfusion.LiveDiagram

Partial Public Class SymbolPaletteControl
    Private lastMouseDown As Point = Point.Empty
    ''' <summary>
    ''' Five slots, indices 0 to 4, filled in order by LoadSymbols; a palette whose file is missing
    ''' or fails to load stays Nothing.
    ''' </summary>
    Private mySymbolPalettes(4) As SymbolPalette

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

	Private Sub LoadSymbols()
		Dim SymbolPalettesDirectory As String = Application.StartupPath + "\Palettes\"
		LoadSymbolPalette(0, SymbolPalettesDirectory & "basicShapes.edp", "Basic")
		LoadSymbolPalette(1, SymbolPalettesDirectory & "shadowedShapes.edp", "Shadowed")
		LoadSymbolPalette(2, SymbolPalettesDirectory & "arrows.edp", "Arrows")
		LoadSymbolPalette(3, SymbolPalettesDirectory & "polygons.edp", "Polygons")
		LoadSymbolPalette(4, SymbolPalettesDirectory & "stars.edp", "Stars")
	End Sub

	Sub LoadSymbolPalette(ByVal paletteIndex As Integer, ByVal filename As String, ByVal paletteName As String)

		Dim paletteStream As FileStream = Nothing
		' Read existing palette
		If (File.Exists(filename)) Then
			paletteStream = New FileStream(filename, FileMode.Open, FileAccess.Read)
			Dim sf As SoapFormatter = New SoapFormatter

			sf.Binder = AppStateSerializer.CustomBinder
			' Simple style matches assemblies by name only, so palettes saved against another
			' library version still load.
			sf.AssemblyFormat = System.Runtime.Serialization.Formatters.FormatterAssemblyStyle.Simple

			Try
				' The resolver is attached only while this file deserializes and is always
				' detached in Finally, so it never stays on the app domain.
				AddHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf Syncfusion.DiagramBaseAssembly.AssemblyResolver

				mySymbolPalettes(paletteIndex) = DirectCast(sf.Deserialize(paletteStream), SymbolPalette)
				mySymbolPalettes(paletteIndex).Name = paletteName
			Catch ex As Exception
				MessageBox.Show(ex.Message)
				' One failing file only empties its own slot, so the remaining palettes still
				' load.
				mySymbolPalettes(paletteIndex) = Nothing
			Finally
				paletteStream.Close()
				RemoveHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf Syncfusion.DiagramBaseAssembly.AssemblyResolver
			End Try
		End If
	End Sub


	Private Sub SymbolPaletteControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Skipped at design time, so the designer reads no palette files.
		If (Not MyBase.DesignMode) Then
			LoadSymbols()

			' Populate the true time symbol toolbox
			ebrSymbols.Groups.Clear()

			SetupSymbolGroups()
		End If

	End Sub

	''' <summary>
	''' One group for each palette slot, in slot order (GetSymbol finds the palette by the group's
	''' position); a slot whose palette did not load gets an empty group. One item for each symbol,
	''' keyed and labelled by the symbol's name, showing a picture of the symbol.
	''' </summary>
	Private Sub SetupSymbolGroups()
		Dim i As Integer
		For i = 0 To mySymbolPalettes.Length - 1
			If (mySymbolPalettes(i) Is Nothing) Then
				ebrSymbols.Groups.Add("Palette" & i.ToString(), "")
			Else
				Dim group As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = ebrSymbols.Groups.Add(mySymbolPalettes(i).Name, mySymbolPalettes(i).Name)
				Dim node As INode
				For Each node In mySymbolPalettes(i).Nodes
					Dim thisSymbol As Symbol = TryCast(node, Symbol)
					If (thisSymbol IsNot Nothing) Then
						Dim item As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = group.Items.Add(thisSymbol.Name, thisSymbol.Name)
						item.Settings.AppearancesLarge.Appearance.Image = GetSymbolImage(thisSymbol, ebrSymbols.ImageSizeLarge)
					End If
				Next
			End If
		Next
		If (ebrSymbols.Groups.Count > 0) Then
			ebrSymbols.ActiveGroup = ebrSymbols.Groups(0)
		End If
	End Sub

	''' <summary>
	''' Draws the symbol scaled to fit inside the image with a small margin (room for a shadow).
	''' </summary>
	Private Function GetSymbolImage(ByVal thisSymbol As Symbol, ByVal imageSize As Size) As Bitmap
		Dim image As New Bitmap(imageSize.Width, imageSize.Height)
		Dim margin As Single = 6.0F
		Dim scale As Single = Math.Min((imageSize.Width - 2 * margin) / thisSymbol.Width, (imageSize.Height - 2 * margin) / thisSymbol.Height)
		Using g As Graphics = Graphics.FromImage(image)
			g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
			g.TranslateTransform((imageSize.Width - thisSymbol.Width * scale) / 2.0F, (imageSize.Height - thisSymbol.Height * scale) / 2.0F)
			g.ScaleTransform(scale, scale)
			g.TranslateTransform(-thisSymbol.Location.X, -thisSymbol.Location.Y)
			thisSymbol.Draw(g)
		End Using
		Return image
	End Function

	Private Sub ebrSymbols_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ebrSymbols.MouseDown

		' If this a left mouse button down then remember the point

		If (e.Button = MouseButtons.Left) Then
			' Client coordinates of the last left press; other buttons leave it unchanged.
			lastMouseDown = New Point(e.X, e.Y)
		End If
	End Sub

	''' <summary>
	''' Once the left button has left the drag rectangle centred on the last press, drags a copy of
	''' the symbol that was pressed; the designer drops it where the button is released.
	''' </summary>
	Private Sub ebrSymbols_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ebrSymbols.MouseMove
		If (e.Button = MouseButtons.Left) Then
			Dim dragRect As New System.Drawing.Rectangle(lastMouseDown, SystemInformation.DragSize)
			dragRect.X = dragRect.X - CInt(SystemInformation.DragSize.Width / 2)
			dragRect.Y = dragRect.Y - CInt(SystemInformation.DragSize.Height / 2)

			If (Not dragRect.Contains(e.X, e.Y)) Then
				Dim item As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = ebrSymbols.ItemFromPoint(lastMouseDown)
				If (item IsNot Nothing) Then
					Dim symbol As Syncfusion.Windows.Forms.Diagram.Symbol = GetSymbol(item.Group.Key, item.Key)
					If (symbol IsNot Nothing) Then
						ebrSymbols.DoDragDrop(New DragDropData(symbol), DragDropEffects.Copy)
					End If
				End If
			End If
		End If
	End Sub

	Public Function GetSymbol(ByVal groupName As String, ByVal symbolName As String) As Syncfusion.Windows.Forms.Diagram.Symbol

		Dim i As Integer
		For i = 0 To ebrSymbols.Groups.Count - 1
			If (ebrSymbols.Groups(i).Key = groupName) Then
				' The group's position doubles as the palette index, so groups must keep the same
				' order as mySymbolPalettes.
				Return GetSymbol(mySymbolPalettes(i), symbolName)
			End If
		Next

	End Function

	''' <summary>
	''' A fresh copy of the palette's symbol of that name, so that each insert adds its own node;
	''' Nothing when the palette did not load or has no such symbol.
	''' </summary>
	Public Function GetSymbol(ByVal palette As SymbolPalette, ByVal symbolName As String) As Syncfusion.Windows.Forms.Diagram.Symbol
		If (palette Is Nothing) Then
			Return Nothing
		End If
		Dim node As INode
		For Each node In palette.Nodes
			If (TypeOf node Is Symbol AndAlso node.Name = symbolName) Then
				Return DirectCast(DirectCast(node, Symbol).Clone(), Symbol)
			End If
		Next
		Return Nothing
	End Function

	Private Sub ebrSymbols_ItemDoubleClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles ebrSymbols.ItemDoubleClick
		ebrSymbols.ActiveGroup = e.Item.Group
		Dim symbol As Syncfusion.Windows.Forms.Diagram.Symbol = GetSymbol(e.Item.Group.Key, e.Item.Key)
		RaiseEvent ShapeDoubleClicked(sender, New ShapeDoubleClickedEventArgs(symbol))
	End Sub


	Public Class ShapeDoubleClickedEventArgs
		Inherits EventArgs

		Private _symbol As Symbol

		Public Sub New(ByVal symbol As Symbol)
			Me.Symbol = symbol
		End Sub

		Public Property Symbol() As Symbol
			Get
				Return _symbol
			End Get
			Set(ByVal Value As Symbol)
				_symbol = Value
			End Set
		End Property

	End Class
	' Event delegate to handle the event
	Public Delegate Sub ShapeDoubleClickedEventHandler(ByVal sender As Object, ByVal e As ShapeDoubleClickedEventArgs)

	' Event member
	Public Event ShapeDoubleClicked As ShapeDoubleClickedEventHandler

End Class
