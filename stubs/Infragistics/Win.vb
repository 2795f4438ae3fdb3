' Stand-in for the Infragistics WinForms core (Infragistics.Win): Appearance, value lists and the
' small enums the designers set, plus the misc controls (UltraButton, UltraLabel, UltraGroupBox).
' Written from the calls in the program's files; each control is a plain WinForms control.
Imports System.ComponentModel

Namespace Infragistics.Win

    Public Enum DefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum HAlign
        [Default]
        Left
        Center
        Right
    End Enum

    Public Enum VAlign
        [Default]
        Top
        Middle
        Bottom
    End Enum

    Public Enum GradientStyle
        [Default]
        None
        Vertical
        Horizontal
        VerticalBump
        HorizontalBump
    End Enum

    Public Enum UIElementButtonStyle
        [Default]
        Button3D
        FlatBorderless
    End Enum

    Public Enum UIElementBorderStyle
        [Default]
        None
        Solid
        Dashed
        Etched
        RaisedSoft
    End Enum

    Public Enum Alpha
        [Default]
        UseAlphaLevel
        Transparent
        Opaque
    End Enum

    Public Class FontData
        Public Property Name As String
        Public Property BoldAsString As String
        Public Property SizeInPoints As Single

        ''' <summary>The font the settings give, starting from a control's own font.</summary>
        Friend Function Apply(ByVal baseFont As Font) As Font
            If baseFont Is Nothing Then baseFont = Control.DefaultFont
            Dim style As FontStyle = baseFont.Style
            If String.Equals(BoldAsString, "True", StringComparison.OrdinalIgnoreCase) Then style = style Or FontStyle.Bold
            If String.Equals(BoldAsString, "False", StringComparison.OrdinalIgnoreCase) Then style = style And Not FontStyle.Bold
            Dim family As String = If(String.IsNullOrEmpty(Name), baseFont.Name, Name)
            If family = baseFont.Name AndAlso style = baseFont.Style Then Return baseFont
            ' SizeInPoints is never read here, so the font always keeps the base font's size,
            ' unlike Infragistics, where a set SizeInPoints gives the font that size.
            Return New Font(family, baseFont.Size, style)
        End Function
    End Class

    ''' <summary>Colours, alignment, font and image of an element; plain values.</summary>
    Public Class Appearance
        Public Property BackColor As Color = Color.Empty
        ''' <summary>
        ''' BackColor2, the gradient style, both alpha settings, AlphaLevel and the border colours
        ''' are only stored in this stub; ApplyTo never uses them, unlike Infragistics, which paints
        ''' gradients, transparency and borders from them.
        ''' </summary>
        Public Property BackColor2 As Color = Color.Empty
        Public Property BackGradientStyle As GradientStyle
        Public Property BackColorAlpha As Alpha
        Public Property BorderAlpha As Alpha
        Public Property AlphaLevel As Short
        Public Property BorderColor As Color = Color.Empty
        Public Property BorderColor3DBase As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property TextHAlign As HAlign
        Public Property TextVAlign As VAlign
        Public Property ImageHAlign As HAlign
        Public Property ImageVAlign As VAlign
        ''' <summary>Raised when the image changes after the appearance is in use.</summary>
        Friend Event ImageChanged As EventHandler
        Private _image As Object
        ''' <summary>An Image, or an index into the owner's image list.</summary>
        Public Property Image As Object
            Get
                Return _image
            End Get
            Set(ByVal value As Object)
                _image = value
                RaiseEvent ImageChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public ReadOnly Property FontData As New FontData

        ''' <summary>The image itself: an Image, or the entry of the image list at the index.</summary>
        Public Function ResolveImage(ByVal images As ImageList) As Image
            If TypeOf Image Is Image Then Return DirectCast(Image, Image)
            If Image IsNot Nothing AndAlso images IsNot Nothing AndAlso TypeOf Image Is Integer Then
                Dim i As Integer = CInt(Image)
                If i >= 0 AndAlso i < images.Images.Count Then Return images.Images(i)
            End If
            Return Nothing
        End Function

        Friend Shared Function ContentAlign(ByVal h As HAlign, ByVal v As VAlign) As ContentAlignment
            Dim col As Integer = If(h = HAlign.Center, 1, If(h = HAlign.Right, 2, 0))
            Dim row As Integer = If(v = VAlign.Middle, 1, If(v = VAlign.Bottom, 2, 0))
            Return CType(1 << (row * 4 + col), ContentAlignment)
        End Function

        ''' <summary>Puts the visible settings (colours, font, alignment, image) onto a control.</summary>
        Friend Sub ApplyTo(ByVal c As Control, ByVal images As ImageList)
            If BackColor <> Color.Empty Then
                Try
                    c.BackColor = BackColor
                Catch ex As ArgumentException
                End Try
            End If
            If ForeColor <> Color.Empty Then c.ForeColor = ForeColor
            c.Font = FontData.Apply(c.Font)
            Dim img As Image = ResolveImage(images)
            If TypeOf c Is Label Then
                Dim l As Label = DirectCast(c, Label)
                l.TextAlign = ContentAlign(TextHAlign, TextVAlign)
                If img IsNot Nothing Then l.Image = img : l.ImageAlign = ContentAlign(ImageHAlign, ImageVAlign)
            ElseIf TypeOf c Is ButtonBase Then
                Dim b As ButtonBase = DirectCast(c, ButtonBase)
                If TextHAlign <> HAlign.Default OrElse TextVAlign <> VAlign.Default Then b.TextAlign = ContentAlign(If(TextHAlign = HAlign.Default, HAlign.Center, TextHAlign), If(TextVAlign = VAlign.Default, VAlign.Middle, TextVAlign))
                If img IsNot Nothing Then b.Image = img : b.ImageAlign = ContentAlign(If(ImageHAlign = HAlign.Default, HAlign.Left, ImageHAlign), If(ImageVAlign = VAlign.Default, VAlign.Middle, ImageVAlign))
            ElseIf TypeOf c Is TextBox Then
                Dim t As TextBox = DirectCast(c, TextBox)
                t.TextAlign = If(TextHAlign = HAlign.Center, HorizontalAlignment.Center, If(TextHAlign = HAlign.Right, HorizontalAlignment.Right, HorizontalAlignment.Left))
            End If
        End Sub
    End Class

    Public Class ValueListItem
        Public Property DataValue As Object
        Private _displayText As String
        Public Property DisplayText As String
            Get
                If _displayText Is Nothing AndAlso DataValue IsNot Nothing Then Return DataValue.ToString()
                Return _displayText
            End Get
            Set(ByVal value As String)
                _displayText = value
            End Set
        End Property

        Public Sub New()
        End Sub

        Public Sub New(ByVal dataValue As Object, ByVal displayText As String)
            Me.DataValue = dataValue
            Me.DisplayText = displayText
        End Sub

        Public Overrides Function ToString() As String
            Return If(DisplayText, "")
        End Function
    End Class

    ''' <summary>The items of a value list; owners listen to Changed to show the new list.</summary>
    Public Class ValueListItemsCollection
        Inherits System.Collections.ObjectModel.Collection(Of ValueListItem)

        Public Event Changed As EventHandler

        Public Overloads Function Add(ByVal dataValue As Object) As ValueListItem
            If TypeOf dataValue Is ValueListItem Then
                MyBase.Add(DirectCast(dataValue, ValueListItem))
                Return DirectCast(dataValue, ValueListItem)
            End If
            Return Add(dataValue, If(dataValue Is Nothing, "", dataValue.ToString()))
        End Function

        Public Overloads Function Add(ByVal dataValue As Object, ByVal displayText As String) As ValueListItem
            Dim item As New ValueListItem(dataValue, displayText)
            MyBase.Add(item)
            Return item
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As ValueListItem)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ValueList
        Public ReadOnly Property ValueListItems As New ValueListItemsCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal key As Integer)
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinMaskedEdit
    Public Enum MaskMode
        Raw
        IncludeLiterals
    End Enum
End Namespace

Namespace Infragistics.Win.Layout
    Public Enum GridBagLayoutAllowMoving
        [Default]
        None
    End Enum
End Namespace

Namespace Infragistics.Win.Misc

    Public Enum GroupBoxBorderStyle
        [Default]
        Button
        Custom
        FCS
        ImageButton
        RectangularSolidRaisedInner
        Rounded
        RoundedRaisedInner
        RoundedSoft
        RoundedSolid
        ShellBorder
        SoftEtched
        SoftFlat2007
        Style3D
    End Enum

    Public Class UltraButton
        Inherits Button

        Private _appearance As Appearance
        Public Property Appearance As Appearance
            Get
                If _appearance Is Nothing Then _appearance = New Appearance
                Return _appearance
            End Get
            Set(ByVal value As Appearance)
                _appearance = value
                ApplyAppearance()
            End Set
        End Property

        ''' <summary>
        ''' ButtonStyle and ShowFocusRect are only kept; the control draws as a plain WinForms
        ''' Button, unlike Infragistics, whose button changes its look with these settings.
        ''' </summary>
        Public Property ButtonStyle As UIElementButtonStyle
        Public Property SupportThemes As Boolean = True
        Public Property ShowFocusRect As Boolean = True
        Public Property ImageSize As Size

        Public Shadows Property ImageList As Object
            Get
                Return MyBase.ImageList
            End Get
            Set(ByVal value As Object)
                MyBase.ImageList = TryCast(value, System.Windows.Forms.ImageList)
                ApplyAppearance()
            End Set
        End Property

        Private Sub ApplyAppearance()
            If _appearance IsNot Nothing Then _appearance.ApplyTo(Me, MyBase.ImageList)
        End Sub

        Protected Overrides Sub OnCreateControl()
            ApplyAppearance()
            MyBase.OnCreateControl()
        End Sub
    End Class

    Public Class UltraLabel
        Inherits Label

        Private _appearance As Appearance
        Public Property Appearance As Appearance
            Get
                If _appearance Is Nothing Then _appearance = New Appearance
                Return _appearance
            End Get
            Set(ByVal value As Appearance)
                _appearance = value
                ' Only assigning a whole Appearance pushes it onto the label; changing a property
                ' of the object the getter returns shows nothing. In Infragistics, the control
                ' repaints on any change to its appearance.
                If value IsNot Nothing Then value.ApplyTo(Me, Nothing)
            End Set
        End Property

        ''' <summary>
        ''' Both border styles are only kept and no border is drawn, unlike Infragistics, which
        ''' draws the label's inner and outer borders from them.
        ''' </summary>
        Public Property BorderStyleInner As UIElementBorderStyle
        Public Property BorderStyleOuter As UIElementBorderStyle

        ''' <summary>Space around the text, as a width and height.</summary>
        Public Shadows Property Padding As Size
            Get
                Return New Size(MyBase.Padding.Left, MyBase.Padding.Top)
            End Get
            Set(ByVal value As Size)
                MyBase.Padding = New System.Windows.Forms.Padding(value.Width, value.Height, value.Width, value.Height)
            End Set
        End Property
    End Class

    Public Class UltraGroupBox
        Inherits GroupBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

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
        ''' BorderStyle is only kept and the frame stays a plain GroupBox's, unlike Infragistics,
        ''' which draws the chosen border style.
        ''' </summary>
        Public Shadows Property BorderStyle As GroupBoxBorderStyle
        Public Property SupportThemes As Boolean = True
    End Class

End Namespace
