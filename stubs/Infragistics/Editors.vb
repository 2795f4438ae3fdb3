' Stand-in for Infragistics.Win.UltraWinEditors: text, numeric, combo, check, option-set, colour
' picker and picture box editors, each on the plain WinForms control nearest to it.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinEditors

    Public Class UltraTextEditor
        Inherits TextBox
        Implements ISupportInitialize

        ''' <summary>Raised when the user leaves the editor.</summary>
        Public Event AfterExitEditMode As EventHandler

        Private _appearance As Appearance
        Public Property Appearance As Appearance
            Get
                If _appearance Is Nothing Then _appearance = New Appearance
                Return _appearance
            End Get
            Set(ByVal value As Appearance)
                _appearance = value
                If value IsNot Nothing Then value.ApplyTo(Me, Nothing)
            End Set
        End Property

        ''' <summary>
        ''' The border style is only stored, and the TextBox keeps its own border. In Infragistics,
        ''' this property sets how the editor's border is drawn.
        ''' </summary>
        Public Shadows Property BorderStyle As UIElementBorderStyle

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            MyBase.OnLeave(e)
            RaiseEvent AfterExitEditMode(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A whole number kept between MinValue and MaxValue.</summary>
    Public Class UltraNumericEditor
        Inherits NumericUpDown

        Public Event AfterExitEditMode As EventHandler
        ''' <summary>
        ''' The mask modes and prompt character are only stored, and this stub applies no mask.
        ''' Infragistics uses them to format the editor's text and to prompt for it.
        ''' </summary>
        Public Property MaskClipMode As Infragistics.Win.UltraWinMaskedEdit.MaskMode
        Public Property MaskDisplayMode As Infragistics.Win.UltraWinMaskedEdit.MaskMode
        Public Property PromptChar As Char

        Public Sub New()
            Minimum = Integer.MinValue
            Maximum = Integer.MaxValue
        End Sub

        Public Property MinValue As Object
            Get
                Return CInt(Minimum)
            End Get
            Set(ByVal v As Object)
                Minimum = CDec(v)
            End Set
        End Property

        Public Property MaxValue As Object
            Get
                Return CInt(Maximum)
            End Get
            Set(ByVal v As Object)
                Maximum = CDec(v)
            End Set
        End Property

        Public Shadows Property Value As Object
            Get
                Return CInt(MyBase.Value)
            End Get
            Set(ByVal v As Object)
                Dim d As Decimal = CDec(v)
                MyBase.Value = Math.Min(Maximum, Math.Max(Minimum, d))
            End Set
        End Property

        ''' <summary>Text set or typed is the value at once, kept between MinValue and MaxValue.</summary>
        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Dim d As Decimal
            If Decimal.TryParse(Text, d) Then
                Value = d
                If Text <> Value.ToString() Then Text = Value.ToString()
            End If
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            MyBase.OnLeave(e)
            RaiseEvent AfterExitEditMode(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A drop-down list of value list items that also takes typed text.</summary>
    Public Class UltraComboEditor
        Inherits ComboBox
        Implements ISupportInitialize

        Public Shadows ReadOnly Property Items As New ValueListItemsCollection
        Public Event ValueChanged As EventHandler
        ''' <summary>
        ''' AutoComplete, LimitToList and NullText are only stored, so typed text outside the list
        ''' is kept and an empty editor shows no null text. Infragistics applies all three.
        ''' </summary>
        Public Property AutoComplete As Boolean
        Public Property LimitToList As Boolean
        Public Property NullText As String
        Private _last As Object = ""
        Private _syncing As Boolean

        Public Sub New()
            AddHandler Items.Changed, AddressOf SyncItems
        End Sub

        Private Sub SyncItems(ByVal sender As Object, ByVal e As EventArgs)
            Dim text As String = Me.Text
            _syncing = True
            Try
                MyBase.Items.Clear()
                For Each it As ValueListItem In Items
                    MyBase.Items.Add(it)
                Next
            Finally
                _syncing = False
            End Try
            If Items.Count = 0 Then
                Me.Text = ""
            ElseIf Me.Text <> text AndAlso DropDownStyle <> ComboBoxStyle.DropDownList Then
                Me.Text = text
            End If
            CheckValue()
        End Sub

        ''' <summary>The data value of the chosen item, or the typed text.</summary>
        Public Property Value As Object
            Get
                Dim it As ValueListItem = TryCast(SelectedItem, ValueListItem)
                If it IsNot Nothing Then Return it.DataValue
                If Me.Text = "" Then Return Nothing
                Return Me.Text
            End Get
            Set(ByVal v As Object)
                For i As Integer = 0 To Items.Count - 1
                    If Object.Equals(Items(i).DataValue, v) Then SelectedIndex = i : Return
                Next
                SelectedIndex = -1
                Me.Text = If(v Is Nothing, "", v.ToString())
            End Set
        End Property

        Public Function IsItemInList(ByVal text As String) As Boolean
            For Each it As ValueListItem In Items
                If String.Equals(it.DisplayText, text, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function

        Public Function IsItemInList() As Boolean
            Return IsItemInList(Me.Text)
        End Function

        Private Sub CheckValue()
            If _syncing Then Return
            Dim now As Object = If(Value, "")
            If Not Object.Equals(now, _last) Then
                _last = now
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End If
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            CheckValue()
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            CheckValue()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraCheckEditor
        Inherits CheckBox

        Private _appearance As Appearance
        Public Shadows Property Appearance As Appearance
            Get
                If _appearance Is Nothing Then _appearance = New Appearance
                Return _appearance
            End Get
            Set(ByVal value As Appearance)
                _appearance = value
                If value IsNot Nothing Then value.ApplyTo(Me, Nothing)
            End Set
        End Property

        ''' <summary>
        ''' CheckedAppearance is only stored and is never applied in this stub. Infragistics uses it
        ''' to draw the checked state.
        ''' </summary>
        Public Property CheckedAppearance As Appearance
    End Class

    ''' <summary>One radio button for each item; CheckedIndex is the checked one.</summary>
    Public Class UltraOptionSet
        Inherits Panel
        Implements ISupportInitialize

        Public ReadOnly Property Items As New ValueListItemsCollection
        Public Event ValueChanged As EventHandler
        Public Property ItemOrigin As Point
        Public Property ItemSpacingHorizontal As Integer
        Public Property ItemSpacingVertical As Integer
        Public Property ItemAppearance As Appearance
        ''' <summary>
        ''' The border style is only stored, and the panel draws no border from it. Infragistics
        ''' draws the option set's border in this style.
        ''' </summary>
        Public Shadows Property BorderStyle As UIElementBorderStyle

        Private _appearance As Appearance
        Public Property Appearance As Appearance
            Get
                If _appearance Is Nothing Then _appearance = New Appearance
                Return _appearance
            End Get
            Set(ByVal value As Appearance)
                _appearance = value
                If value IsNot Nothing AndAlso value.BackColor <> Color.Empty Then BackColor = value.BackColor
            End Set
        End Property

        Private _checked As Integer = -1
        Private ReadOnly _buttons As New List(Of RadioButton)

        Public Sub New()
            AddHandler Items.Changed, Sub() BuildButtons()
        End Sub

        Public Property CheckedIndex As Integer
            Get
                Return _checked
            End Get
            Set(ByVal value As Integer)
                If value = _checked Then Return
                _checked = value
                For i As Integer = 0 To _buttons.Count - 1
                    _buttons(i).Checked = (i = value)
                Next
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public ReadOnly Property Value As Object
            Get
                If _checked < 0 OrElse _checked >= Items.Count Then Return Nothing
                Return Items(_checked).DataValue
            End Get
        End Property

        Private Sub BuildButtons()
            For Each b As RadioButton In _buttons
                Controls.Remove(b)
                b.Dispose()
            Next
            _buttons.Clear()
            For i As Integer = 0 To Items.Count - 1
                Dim b As New RadioButton With {.Text = Items(i).DisplayText, .AutoSize = True, .Checked = (i = _checked), .Tag = i}
                ' Only the fore colour of ItemAppearance reaches the buttons, and only when the
                ' items are rebuilt. Infragistics applies the whole item appearance.
                If ItemAppearance IsNot Nothing AndAlso ItemAppearance.ForeColor <> Color.Empty Then b.ForeColor = ItemAppearance.ForeColor
                Controls.Add(b)
                _buttons.Add(b)
                AddHandler b.CheckedChanged, AddressOf ButtonChecked
            Next
            ArrangeButtons()
        End Sub

        ''' <summary>Items go across, and on into a new row where the set's width ends; again whenever it is resized.</summary>
        Private Sub ArrangeButtons()
            Dim x As Integer = ItemOrigin.X, y As Integer = ItemOrigin.Y, row As Integer = 0
            For Each b As RadioButton In _buttons
                Dim size As Size = b.PreferredSize
                If x > ItemOrigin.X AndAlso x + size.Width > Width Then
                    x = ItemOrigin.X
                    y += row + ItemSpacingVertical
                    row = 0
                End If
                b.Location = New Point(x, y)
                x += size.Width + ItemSpacingHorizontal
                row = Math.Max(row, size.Height)
            Next
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            ArrangeButtons()
        End Sub

        Private Sub ButtonChecked(ByVal sender As Object, ByVal e As EventArgs)
            Dim b As RadioButton = DirectCast(sender, RadioButton)
            If b.Checked Then CheckedIndex = CInt(b.Tag)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Shows a colour; a click lets the user pick another.</summary>
    Public Class UltraColorPicker
        Inherits Button
        Implements ISupportInitialize

        Public Event ColorChanged As EventHandler
        Private _color As Color = Color.Empty

        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(ByVal value As Color)
                If value = _color Then Return
                _color = value
                If value = Color.Empty OrElse value.A < 255 Then
                    MyBase.BackColor = SystemColors.Control
                Else
                    MyBase.BackColor = value
                End If
                MyBase.Text = If(value = Color.Empty, "", value.Name)
                RaiseEvent ColorChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Value As Object
            Get
                Return Color
            End Get
            Set(ByVal v As Object)
                If TypeOf v Is Color Then Color = DirectCast(v, Color)
            End Set
        End Property

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            Using dlg As New ColorDialog With {.Color = _color, .FullOpen = True}
                If dlg.ShowDialog(Me) = DialogResult.OK Then Color = dlg.Color
            End Using
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraPictureBox
        Inherits PictureBox

        ''' <summary>
        ''' The shadow colour is only stored and nothing is drawn with it. Infragistics uses it for
        ''' the shadow of the picture box's border.
        ''' </summary>
        Public Property BorderShadowColor As Color

        Public Sub New()
            SizeMode = PictureBoxSizeMode.Zoom
        End Sub
    End Class

End Namespace
