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
		Dim symbolsDir As String = Application.StartupPath
		Dim SymbolPalettesDirectory As String = symbolsDir + "\Palettes\"
		LoadSymbolPalette(0, SymbolPalettesDirectory & "basicShapes.edp", "Basic")
		LoadSymbolPalette(1, SymbolPalettesDirectory & "shadowedShapes.edp", "Shadowed")
		LoadSymbolPalette(2, SymbolPalettesDirectory & "arrows.edp", "Arrows")
		LoadSymbolPalette(3, SymbolPalettesDirectory & "polygons.edp", "Polygons")
		LoadSymbolPalette(4, SymbolPalettesDirectory & "stars.edp", "Stars")
	End Sub

	Sub LoadSymbolPalette(ByVal paletteIndex As Integer, ByVal filename As String, ByVal paletteName As String)

		Dim fe As FileStream = Nothing
		' Read existing palette
		If (File.Exists(filename)) Then
			fe = New FileStream(filename, FileMode.Open, FileAccess.Read)
			Dim sf As SoapFormatter = New SoapFormatter

			sf.Binder = AppStateSerializer.CustomBinder
			' Simple style matches assemblies by name only, so palettes saved against another
			' library version still load.
			sf.AssemblyFormat = System.Runtime.Serialization.Formatters.FormatterAssemblyStyle.Simple

			Try
				' The resolver is attached only while this file deserializes and is always
				' detached in Finally, so it never stays on the app domain.
				AddHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf Syncfusion.DiagramBaseAssembly.AssemblyResolver

				mySymbolPalettes(paletteIndex) = DirectCast(sf.Deserialize(fe), SymbolPalette)
				mySymbolPalettes(paletteIndex).Name = paletteName
			Catch ex As Exception
				MessageBox.Show(ex.Message)
				' One failing file only empties its own slot, so the remaining palettes still
				' load.
				mySymbolPalettes(paletteIndex) = Nothing
			Finally
				fe.Close()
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

	Private Sub ebrSymbols_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ebrSymbols.MouseDown

		' If this a left mouse button down then remember the point

		If (e.Button = MouseButtons.Left) Then
			' Client coordinates of the last left press; other buttons leave it unchanged.
			lastMouseDown = New Point(e.X, e.Y)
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
