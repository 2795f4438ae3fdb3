Imports System.Drawing
Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms
Imports BusinessCardVersion3
Imports Infragistics.Win.UltraWinExplorerBar
Imports Syncfusion.Windows.Forms.Diagram

Public Class SymbolPaletteTests

    ''' <summary>
    ''' The On* handlers are protected, so they are reached by reflection. Invoking the MethodInfo
    ''' found on Control still runs the target's override.
    ''' </summary>
    Private Shared Sub Raise(ByVal target As Control, ByVal handler As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {e})
    End Sub

    <Fact>
    Public Sub ShippedPalettesGiveFreshCopiesOfTheirSymbolsAndDoubleClickHandsOneOn()
        Using form As New Form()
            ' Shown on a form, the control's Load reads the shipped palette files.
            Dim palette As New SymbolPaletteControl()
            form.Controls.Add(palette)
            form.Show()
            Dim bar As UltraExplorerBar = DirectCast(palette.Controls.Find("ebrSymbols", True)(0), UltraExplorerBar)
            ' Group keys must appear in this order, one group per shipped palette.
            Assert.Equal(New String() {"Basic", "Shadowed", "Arrows", "Polygons", "Stars"}, bar.Groups.Cast(Of UltraExplorerBarGroup)().Select(Function(g) g.Key).ToArray())

            Dim star As Symbol = palette.GetSymbol("Stars", "5-Point Star")
            Assert.Equal("5-Point Star", star.Name)
            Assert.IsAssignableFrom(Of FilledShape)(star.GetChild(0))
            ' Each GetSymbol call returns a new copy. The same shape name differs between groups
            ' (shadow visible only in Shadowed), and a name missing from the group yields Nothing.
            Assert.NotSame(star, palette.GetSymbol("Stars", "5-Point Star"))
            Assert.True(DirectCast(palette.GetSymbol("Shadowed", "Ellipse").GetChild(0), FilledShape).ShadowStyle.Visible)
            Assert.False(DirectCast(palette.GetSymbol("Basic", "Ellipse").GetChild(0), FilledShape).ShadowStyle.Visible)
            Assert.Null(palette.GetSymbol("Stars", "Hexagon"))

            Dim given As Symbol = Nothing
            AddHandler palette.ShapeDoubleClicked, Sub(s, e) given = e.Symbol
            ' Offsetting the item's top-left corner by 20 pixels places the double-click inside
            ' the Hexagon item's bounds, so the bar's hit test lands on it.
            Dim at As Point = bar.Items(bar.Items.IndexOfKey("Hexagon")).Bounds.Location + New Size(20, 20)
            Raise(bar, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, at.X, at.Y, 0))
            Assert.Equal("Hexagon", given.Name)
        End Using
    End Sub

End Class
