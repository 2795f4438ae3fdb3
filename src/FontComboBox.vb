' A user control wraps an owner-drawn combo box that lists installed font families, each drawn as
' its name in Arial followed by sample text in that font. RefreshFontList fills the list, and the
' Load handler switches the inner combo to variable owner drawing so MeasureItem and DrawItem run
' per item. MeasureItem records the widest item in maxWidth, which DropDown then uses to size the
' open list, so the width is only known once items have been measured. Text and selection changes
' are both forwarded as ValueChanged, so one pick may raise it more than once.
Imports System.Drawing.Drawing2D

Public Class FontComboBox

#Region "Data And Constructor"

    ''' <summary>
    ''' Point size shared by the Arial label font and every per-item sample font.
    ''' </summary>
    Private defaultFontSize As Int32 = 9
    Private sampleString As String = " - Sample Text"
    ''' <summary>
    ''' Built once from the initial defaultFontSize and reused by MeasureItem and DrawItem for
    ''' drawing font names.
    ''' </summary>
    Private arialFont As New Font("Arial", defaultFontSize)
    ''' <summary>
    ''' Widest measured item in pixels; it only grows and RefreshFontList does not reset it.
    ''' </summary>
    Private maxWidth As Int32 = 0

#End Region

#Region "Public Properties"

    ''' <summary>Get or set the user selected _FontName value.</summary>
    Public Property FontName() As String
        Get
            Return cmbFontNames.Text
        End Get
        Set(ByVal value As String)
            cmbFontNames.Text = value
        End Set
    End Property

#End Region

#Region "Public Methods"

    ''' <summary>Refresh the combo box's font name list.</summary>
    Public Sub RefreshFontList()
        Dim fontFamily As FontFamily
        Me.cmbFontNames.Items.Clear()
        For Each fontFamily In System.Drawing.FontFamily.Families
            ' Only families offering regular, bold, italic and underline are listed; And evaluates
            ' all four checks without short-circuiting.
            If (fontFamily.IsStyleAvailable(FontStyle.Regular) And _
                fontFamily.IsStyleAvailable(FontStyle.Bold) And _
                fontFamily.IsStyleAvailable(FontStyle.Italic) And _
                fontFamily.IsStyleAvailable(FontStyle.Underline)) Then
                Me.cmbFontNames.Items.Add(fontFamily.Name)
            End If
        Next fontFamily
        ' Selecting the first entry changes the text, so a refresh also notifies ValueChanged
        ' listeners.
        If (cmbFontNames.Items.Count > 0) Then
            cmbFontNames.SelectedIndex = 0
        End If
    End Sub
#End Region

#Region "Control Events"

    Private Sub cmbFontNames_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles cmbFontNames.MeasureItem
        Dim fontWidth As Int32 = 0
        ' Index -1 names no item, so nothing is measured for it.
        If (e.Index > -1) Then
            Dim fontName As String = cmbFontNames.Items(e.Index).ToString
            Dim fontThis As New Font(fontName, defaultFontSize)
            Dim g As Graphics = e.Graphics
            'set height based on sample string
            Dim sizef As SizeF = g.MeasureString(sampleString, fontThis)
            Dim sizefForFontName As System.Drawing.SizeF = g.MeasureString(fontName, arialFont)
            ' Item height is the taller of the two strings, then capped at 20 below: heights 14
            ' and 16 give 16, while 24 would become 20.
            e.ItemHeight = CInt(Math.Max(sizef.Height, sizefForFontName.Height))
            '
            'set the item width (below) to the width of the _FontName plus the
            'sample string
            fontWidth = CType(sizef.Width + sizefForFontName.Width, Int32)
            maxWidth = Math.Max(maxWidth, fontWidth)
            e.ItemHeight = Math.Min(e.ItemHeight, 20)
            fontThis.Dispose()
        End If
    End Sub

    Private Sub cmbFontNames_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cmbFontNames.DrawItem
        If (e.Index > -1) Then
            Dim fontName As String = cmbFontNames.Items(e.Index).ToString
            ' A fresh font per draw call, disposed once both strings are drawn.
            Dim fontThis As New Font(cmbFontNames.Items(e.Index).ToString, defaultFontSize)
            Dim fontWidth As Int32 = CInt(e.Graphics.MeasureString(fontName, arialFont).Width)
            ' A clear focus bit means window colours; the focused item is painted in highlight
            ' colours instead.
            If (e.State And DrawItemState.Focus) = 0 Then 'if current item does not have the focus
                '
                'erase and write item in Window colors
                e.Graphics.FillRectangle(SystemBrushes.Window, e.Bounds)
                ' The name starts at twice the bounds' X, and the sample follows it offset by the
                ' name's Arial width, matching the layout MeasureItem sized.
                e.Graphics.DrawString(fontName, arialFont, SystemBrushes.WindowText, _
                                            e.Bounds.X * 2, e.Bounds.Y)
                e.Graphics.DrawString(sampleString, fontThis, SystemBrushes.WindowText, _
                                            e.Bounds.X * 2 + fontWidth, e.Bounds.Y)
                '
            Else
                '
                'erase and write item in Selection colors
                e.Graphics.FillRectangle(SystemBrushes.Highlight, e.Bounds)
                e.Graphics.DrawString(fontName, arialFont, SystemBrushes.HighlightText, _
                                            e.Bounds.X * 2, e.Bounds.Y)
                e.Graphics.DrawString(sampleString, fontThis, SystemBrushes.HighlightText, _
                                            e.Bounds.X * 2 + fontWidth, e.Bounds.Y)
                '
            End If
            fontThis.Dispose()
        End If
    End Sub

    Private Sub cmbFontNames_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFontNames.DropDown
        ' Adds a 30-pixel margin to the widest item; with nothing measured yet the width is just
        ' 30.
        cmbFontNames.DropDownWidth = maxWidth + 30
    End Sub

    Private Sub cmbFontNames_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFontNames.TextChanged
        RaiseEvent ValueChanged(sender, e)
    End Sub

    Private Sub FontComboBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Makes the user control exactly as tall as its inner combo box.
        Me.Height = cmbFontNames.Height
        cmbFontNames.MaxDropDownItems = 20
        cmbFontNames.IntegralHeight = False
        cmbFontNames.Sorted = False
        ' DropDownList restricts the text to listed names, and OwnerDrawVariable is what makes
        ' MeasureItem and DrawItem fire with per-item heights.
        cmbFontNames.DropDownStyle = ComboBoxStyle.DropDownList
        cmbFontNames.DrawMode = DrawMode.OwnerDrawVariable
    End Sub

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Raised by both the TextChanged and SelectedValueChanged handlers.
    ''' </summary>
    Public Event ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    'Used to handle changes made to the
    'currently selected item.
    Private Sub cmbFontNames_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFontNames.SelectedValueChanged
        RaiseEvent ValueChanged(sender, e)
    End Sub

#End Region

End Class
