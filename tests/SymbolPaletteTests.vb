Imports System.Drawing
Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms
Imports BusinessCardVersion3
Imports Infragistics.Win.UltraWinExplorerBar
Imports Syncfusion.Windows.Forms.Diagram

Public Class SymbolPaletteTests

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
            Assert.Equal(New String() {"Basic", "Shadowed", "Arrows", "Polygons", "Stars"}, bar.Groups.Cast(Of UltraExplorerBarGroup)().Select(Function(g) g.Key).ToArray())

            Dim star As Symbol = palette.GetSymbol("Stars", "5-Point Star")
            Assert.Equal("5-Point Star", star.Name)
            Assert.IsAssignableFrom(Of FilledShape)(star.GetChild(0))
            Assert.NotSame(star, palette.GetSymbol("Stars", "5-Point Star"))
            Assert.True(DirectCast(palette.GetSymbol("Shadowed", "Ellipse").GetChild(0), FilledShape).ShadowStyle.Visible)
            Assert.False(DirectCast(palette.GetSymbol("Basic", "Ellipse").GetChild(0), FilledShape).ShadowStyle.Visible)
            Assert.Null(palette.GetSymbol("Stars", "Hexagon"))

            Dim given As Symbol = Nothing
            AddHandler palette.ShapeDoubleClicked, Sub(s, e) given = e.Symbol
            Dim at As Point = bar.Items(bar.Items.IndexOfKey("Hexagon")).Bounds.Location + New Size(20, 20)
            Raise(bar, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, at.X, at.Y, 0))
            Assert.Equal("Hexagon", given.Name)
        End Using
    End Sub

    ''' <summary>Posts Escape to the control: Mono's drag loop ends only on a key or button message.</summary>
    Private Shared Sub PostEscape(ByVal target As Control)
        Dim xplat As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI")
        Dim msg As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.Msg")
        xplat.GetMethod("PostMessage", BindingFlags.NonPublic Or BindingFlags.Static, Nothing, New Type() {GetType(IntPtr), msg, GetType(IntPtr), GetType(IntPtr)}, Nothing) _
            .Invoke(Nothing, New Object() {target.Handle, [Enum].ToObject(msg, &H100), New IntPtr(27), IntPtr.Zero})
    End Sub

    <Fact>
    Public Sub DragStartsOnlyOnceThePointerLeavesTheDragRectangle()
        Dim drags As Integer = 0, dragsInside As Integer = -1, failure As Exception = Nothing
        Using form As New Form(), escape As New Timer With {.Interval = 100}
            Dim palette As New SymbolPaletteControl()
            form.Controls.Add(palette)
            Dim bar As UltraExplorerBar = DirectCast(palette.Controls.Find("ebrSymbols", True)(0), UltraExplorerBar)
            ' Each drag is cancelled by the next Escape and counted by QueryContinueDrag.
            AddHandler escape.Tick, Sub() PostEscape(bar)
            AddHandler bar.QueryContinueDrag, Sub(s, e) drags += 1
            AddHandler form.Shown, Sub()
                                       Try
                                           Dim at As Point = bar.Items(0).Bounds.Location + New Size(20, 20)
                                           escape.Start()
                                           Raise(bar, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, at.X, at.Y, 0))
                                           Raise(bar, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, at.X + 1, at.Y + 1, 0))
                                           dragsInside = drags
                                           Raise(bar, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, at.X + SystemInformation.DragSize.Width, at.Y, 0))
                                       Catch ex As Exception
                                           failure = ex
                                       End Try
                                       escape.Stop()
                                       form.Close()
                                   End Sub
            Application.Run(form)
        End Using
        If failure IsNot Nothing Then Throw failure
        Assert.Equal(0, dragsInside)
        Assert.Equal(1, drags)
    End Sub

End Class
