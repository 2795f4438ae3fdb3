Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports BusinessCardVersion3
Imports Infragistics.Win.UltraWinEditors

Public Class DialogTests

    ''' <summary>
    ''' Searches the whole control tree below parent, nested containers included. Index 0 throws
    ''' when nothing matches, and DirectCast throws when the match is not a T. A renamed or retyped
    ''' control therefore fails the test at the lookup, not at a later assertion.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return DirectCast(parent.Controls.Find(name, True)(0), T)
    End Function

    <Fact>
    Public Sub ChangePageLayoutDialogGivesTheChosenStockInTheChosenOrientation()
        ' Load fills the layouts before the dialog receives them, so the manufacturer combo can be
        ' checked against ManufacturerNames below.
        Dim layouts As New PredefinedPageLayouts()
        layouts.Load()
        Using dlg As New ChangePageLayoutDialog()
            dlg.PredefinedPageLayouts = layouts
            ' Show builds the dialog's handle and runs its load handling, which fills the combos
            ' that the assertions read.
            dlg.Show()
            Dim manufacturers As UltraComboEditor = Find(Of UltraComboEditor)(dlg, "cmbManufacturers")
            Dim stocks As UltraComboEditor = Find(Of UltraComboEditor)(dlg, "cmbCardStocks")
            Dim orientation As UltraOptionSet = Find(Of UltraOptionSet)(dlg, "ostOrientation")
            Assert.Equal(layouts.ManufacturerNames.Length, manufacturers.Items.Count)

            manufacturers.Value = "Avery"
            Assert.Contains(stocks.Items, Function(i) i.DisplayText = "8371 - Ink Jet Business Cards, White")
            ' Choosing a manufacturer without a stock leaves SelectedPageLayout as Nothing; a
            ' layout exists only once a stock is picked.
            Assert.Null(dlg.SelectedPageLayout)

            stocks.Value = "8371 - Ink Jet Business Cards, White"
            Assert.Equal("Avery", dlg.SelectedPageLayout.ManufacturerName)
            Assert.Equal(PageLayout.OrientationValue.Portrait, dlg.SelectedPageLayout.Orientation)
            ' Done becomes usable as soon as a full layout is chosen.
            Assert.True(Find(Of Control)(dlg, "cmdDone").Enabled)

            ' Index 1 is the option set's second choice, which the dialog reports as
            ' OrientationValue.Landscape.
            orientation.CheckedIndex = 1
            Assert.Equal(PageLayout.OrientationValue.Landscape, dlg.SelectedPageLayout.Orientation)

            ' Choosing the stock again snaps the orientation back to portrait.
            stocks.Value = Nothing
            stocks.Value = "8371 - Ink Jet Business Cards, White"
            Assert.Equal(0, orientation.CheckedIndex)
            Assert.Equal(PageLayout.OrientationValue.Portrait, dlg.SelectedPageLayout.Orientation)

            ' A custom layout name that is not found leaves no layout to return, and Done off.
            Find(Of UltraComboEditor)(dlg, "cmbCustomLayoutNames").Text = "No such layout"
            Assert.Null(dlg.SelectedPageLayout)
            Assert.False(Find(Of Control)(dlg, "cmdDone").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SaveAsGraphicDialogMapsTheTypeOptionToAFormatAndReadsTheResolution()
        Using dlg As New SaveAsGraphicDialog()
            dlg.Show()
            Dim types As UltraOptionSet = Find(Of UltraOptionSet)(dlg, "ostGraphicType")
            ' Before any choice, the dialog reports BMP and 300 as its defaults.
            Assert.Same(ImageFormat.Bmp, dlg.SelectedImageFormat)
            Assert.Equal(300, dlg.Resolution)

            ' The array follows the option set's item order, so CheckedIndex i must yield
            ' expected(i), checked by reference with Assert.Same.
            Dim expected() As ImageFormat = {ImageFormat.Bmp, ImageFormat.Png, ImageFormat.Jpeg, ImageFormat.Tiff, ImageFormat.Emf}
            For i As Integer = 0 To expected.Length - 1
                types.CheckedIndex = i
                Assert.Same(expected(i), dlg.SelectedImageFormat)
            Next
            ' The file-name box is still enabled after the last option, EMF, is selected.
            Assert.True(Find(Of Control)(dlg, "txtFileName").Enabled)

            Find(Of UltraComboEditor)(dlg, "cmbResolutions").Text = "high"
            ' Resolution converts the combo's text to a number, so non-numeric text makes the
            ' getter throw InvalidCastException instead of returning a value.
            Assert.Throws(Of InvalidCastException)(Function() dlg.Resolution)
        End Using
    End Sub

    <Fact>
    Public Sub AboutFormShowsTheProgramVersion()
        Using dlg As New AboutForm()
            dlg.Show()
            ' The label must equal the assembly version exactly as Version.ToString formats it,
            ' with all of its parts.
            Assert.Equal(GetType(AboutForm).Assembly.GetName().Version.ToString(), Find(Of Control)(dlg, "lblVersion").Text)
        End Using
    End Sub

    <Fact>
    Public Sub DrawingTipKeepsTheLastKnownToolsTip()
        Using tip As New DrawingTipControl()
            Dim label As Control = Find(Of Control)(tip, "lblDrawingTip")
            tip.ShowTipForDrawingTool("LineTool")
            Assert.Contains("draw a line", label.Text)
            ' An unknown tool name keeps the previous tool's tip on the label; it is not cleared.
            tip.ShowTipForDrawingTool("NoSuchTool")
            Assert.Contains("draw a line", label.Text)
            tip.ShowTipForDrawingTool("BitmapTool")
            Assert.Contains("center of the Business Card", label.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ToolboxReportsTheKeyOfTheClickedTool()
        ' The toolbox sits on a shown form so its list view gets a handle and laid-out item bounds
        ' to click on.
        Using form As New Form(), toolbox As New ToolboxControl()
            form.Controls.Add(toolbox)
            form.Show()
            Dim clicked As String = Nothing
            AddHandler toolbox.ToolClicked, Sub(s, e) clicked = e.ToolName
            Dim bar As ListView = Find(Of ListView)(toolbox, "ebrTools")
            Assert.Equal(10, bar.Items.Count)
            Dim item As ListViewItem = bar.Items(1)
            Assert.Equal("Picture", item.Text)
            ' The click lands in the middle of the second item's bounds; integer division keeps
            ' the point whole.
            Dim centre As New Point(item.Bounds.X + item.Bounds.Width \ 2, item.Bounds.Y + item.Bounds.Height \ 2)
            ' OnMouseClick is protected, so reflection raises it on the list view directly. The
            ' toolbox must turn the item shown as "Picture" into the key "BitmapTool".
            GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
                .Invoke(bar, New Object() {New MouseEventArgs(MouseButtons.Left, 1, centre.X, centre.Y, 0)})
            Assert.Equal("BitmapTool", clicked)
        End Using
    End Sub

    <Fact>
    Public Sub FontComboBoxListsFontsAndTakesAName()
        Using form As New Form(), fonts As New FontComboBox()
            form.Controls.Add(fonts)
            form.Show()
            ' The font list is filled explicitly before the combo is read.
            fonts.RefreshFontList()
            Dim list As ComboBox = Find(Of ComboBox)(fonts, "cmbFontNames")
            Assert.NotEqual(0, list.Items.Count)
            ' With no name set yet, FontName reports the first listed font.
            Assert.Equal(list.Items(0).ToString(), fonts.FontName)
            Dim last As String = list.Items(list.Items.Count - 1).ToString()
            fonts.FontName = last
            Assert.Equal(last, fonts.FontName)
        End Using
    End Sub

End Class
