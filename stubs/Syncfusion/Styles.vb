' Stand-in for the Syncfusion Essential Diagram styles (line, fill, shadow, font, background, border,
' rendering), the enums the card designer names and the unit converter.
Imports System.IO
Imports System.Runtime.Serialization

Namespace Syncfusion.Windows.Forms.Diagram

    Public Enum FillStyleType
        Solid = 0
        SolidColor = 0
        Gradient = 1
    End Enum

    Public Enum BackgroundStyleType
        SolidColor = 0
        Texture = 1
    End Enum

    Public Enum GridStyle
        Line = 0
        Lines = 0
        Point = 1
    End Enum

    Public Enum MeasurementsUnit
        Pixel = 0
        Inch = 1
        Millimeter = 2
    End Enum

    Public Enum PrintUnits
        Inch = 0
        Millimeters = 1
    End Enum

    ''' <summary>Model units are pixels at 96 per inch.</summary>
    Public Class UnitsConverter
        Public Const PixelsPerInch As Single = 96.0F

        Public Function ConvertToPixels(ByVal value As Single, ByVal units As PrintUnits) As Single
            If units = PrintUnits.Millimeters Then Return value * PixelsPerInch / 25.4F
            Return value * PixelsPerInch
        End Function
    End Class

    ''' <summary>Whoever holds a style hears of each change to it (for undo, Modified and repaint).</summary>
    Friend Interface IStyleOwner
        Sub OnStyleChanged(ByVal style As Object, ByVal name As String, ByVal oldValue As Object, ByVal newValue As Object)
    End Interface

    <Serializable()> Public MustInherit Class StyleBase
        Friend Owner As IStyleOwner

        Protected Sub SetValue(Of T)(ByRef field As T, ByVal value As T, ByVal name As String)
            If Object.Equals(field, value) Then Return
            Dim old As T = field
            field = value
            If Owner IsNot Nothing Then Owner.OnStyleChanged(Me, name, old, value)
        End Sub

        Friend Shared Function WithAlpha(ByVal c As Color, ByVal factor As Integer) As Color
            If factor >= 255 Then Return c
            Return Color.FromArgb(Math.Max(0, Math.Min(255, CInt(c.A) * factor \ 255)), c)
        End Function
    End Class

    <Serializable()> Public Class LineStyle
        Inherits StyleBase
        Private _lineColor As Color = Color.Black
        Private _lineWidth As Single = 1.0F

        Public Property LineColor() As Color
            Get
                Return _lineColor
            End Get
            Set(ByVal value As Color)
                SetValue(_lineColor, value, "LineColor")
            End Set
        End Property

        Public Property LineWidth() As Single
            Get
                Return _lineWidth
            End Get
            Set(ByVal value As Single)
                SetValue(_lineWidth, value, "LineWidth")
            End Set
        End Property

        ''' <summary>Nothing when the outline would not show.</summary>
        Friend Function CreatePen() As Pen
            If _lineWidth <= 0 OrElse _lineColor.A = 0 Then Return Nothing
            Dim p As New Pen(_lineColor, _lineWidth)
            p.LineJoin = LineJoin.Round
            Return p
        End Function
    End Class

    <Serializable()> Public Class FillStyle
        Inherits StyleBase
        Private _type As FillStyleType = FillStyleType.Solid
        Private _color As Color = Color.White
        Private _foreColor As Color = Color.White
        Private _gradientAngle As Single
        Private _gradientCenter As Single
        Private _colorAlpha As Integer = 255
        Private _foreColorAlpha As Integer = 255

        Public Sub New()
        End Sub

        Friend Sub New(ByVal c As Color)
            _color = c
            _foreColor = c
        End Sub

        Public Property Type() As FillStyleType
            Get
                Return _type
            End Get
            Set(ByVal value As FillStyleType)
                SetValue(_type, value, "Type")
            End Set
        End Property

        Public Property Color() As Color
            Get
                Return _color
            End Get
            Set(ByVal value As Color)
                SetValue(_color, value, "Color")
            End Set
        End Property

        Public Property ForeColor() As Color
            Get
                Return _foreColor
            End Get
            Set(ByVal value As Color)
                SetValue(_foreColor, value, "ForeColor")
            End Set
        End Property

        Public Property GradientAngle() As Single
            Get
                Return _gradientAngle
            End Get
            Set(ByVal value As Single)
                SetValue(_gradientAngle, value, "GradientAngle")
            End Set
        End Property

        ''' <summary>Where along the gradient the fore colour peaks: 1 runs Color to ForeColor, 0.5 is a bump.</summary>
        Public Property GradientCenter() As Single
            Get
                Return _gradientCenter
            End Get
            Set(ByVal value As Single)
                SetValue(_gradientCenter, value, "GradientCenter")
            End Set
        End Property

        ''' <summary>0 (clear) to 255 (opaque).</summary>
        Public Property ColorAlphaFactor() As Integer
            Get
                Return _colorAlpha
            End Get
            Set(ByVal value As Integer)
                SetValue(_colorAlpha, value, "ColorAlphaFactor")
            End Set
        End Property

        Public Property ForeColorAlphaFactor() As Integer
            Get
                Return _foreColorAlpha
            End Get
            Set(ByVal value As Integer)
                SetValue(_foreColorAlpha, value, "ForeColorAlphaFactor")
            End Set
        End Property

        Friend Function CreateBrush(ByVal area As RectangleF) As Brush
            Dim c1 As Color = WithAlpha(_color, _colorAlpha)
            If _type <> FillStyleType.Gradient OrElse area.Width <= 0 OrElse area.Height <= 0 Then
                Return New SolidBrush(c1)
            End If
            Dim c2 As Color = WithAlpha(_foreColor, _foreColorAlpha)
            Dim r As RectangleF = RectangleF.Inflate(area, 1, 1)
            Dim b As New LinearGradientBrush(r, c1, c2, _gradientAngle)
            If _gradientCenter > 0 AndAlso _gradientCenter < 1 Then b.SetBlendTriangularShape(_gradientCenter)
            Return b
        End Function
    End Class

    <Serializable()> Public Class ShadowStyle
        Inherits StyleBase
        Private _visible As Boolean
        Private _color As Color = Color.DimGray
        Private _alpha As Integer = 128
        Private _offsetX As Single = 6.0F
        Private _offsetY As Single = 6.0F

        Public Property Visible() As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                SetValue(_visible, value, "Visible")
            End Set
        End Property

        Public Property Color() As Color
            Get
                Return _color
            End Get
            Set(ByVal value As Color)
                SetValue(_color, value, "Color")
            End Set
        End Property

        ''' <summary>0 (clear) to 255 (opaque).</summary>
        Public Property AlphaFactor() As Integer
            Get
                Return _alpha
            End Get
            Set(ByVal value As Integer)
                SetValue(_alpha, value, "AlphaFactor")
            End Set
        End Property

        Public Property OffsetX() As Single
            Get
                Return _offsetX
            End Get
            Set(ByVal value As Single)
                SetValue(_offsetX, value, "OffsetX")
            End Set
        End Property

        Public Property OffsetY() As Single
            Get
                Return _offsetY
            End Get
            Set(ByVal value As Single)
                SetValue(_offsetY, value, "OffsetY")
            End Set
        End Property
    End Class

    ''' <summary>The font of a text node; sizes are in points.</summary>
    <Serializable()> Public Class TextFontStyle
        Inherits StyleBase
        Private _family As String = "Arial"
        Private _pointSize As Single = 10.0F
        Private _bold As Boolean
        Private _italic As Boolean
        Private _underline As Boolean

        Public Property Family() As String
            Get
                Return _family
            End Get
            Set(ByVal value As String)
                SetValue(_family, value, "Family")
            End Set
        End Property

        Public Property PointSize() As Single
            Get
                Return _pointSize
            End Get
            Set(ByVal value As Single)
                If value <= 0 Then value = 1
                SetValue(_pointSize, value, "PointSize")
            End Set
        End Property

        ''' <summary>The same size as PointSize.</summary>
        Public Property Size() As Single
            Get
                Return PointSize
            End Get
            Set(ByVal value As Single)
                PointSize = value
            End Set
        End Property

        Public Property Bold() As Boolean
            Get
                Return _bold
            End Get
            Set(ByVal value As Boolean)
                SetValue(_bold, value, "Bold")
            End Set
        End Property

        Public Property Italic() As Boolean
            Get
                Return _italic
            End Get
            Set(ByVal value As Boolean)
                SetValue(_italic, value, "Italic")
            End Set
        End Property

        Public Property Underline() As Boolean
            Get
                Return _underline
            End Get
            Set(ByVal value As Boolean)
                SetValue(_underline, value, "Underline")
            End Set
        End Property

        ''' <summary>A font measured in model pixels (96 per inch), so only the world transform scales it.</summary>
        Friend Function CreateFont() As Font
            Dim st As System.Drawing.FontStyle = System.Drawing.FontStyle.Regular
            If _bold Then st = st Or System.Drawing.FontStyle.Bold
            If _italic Then st = st Or System.Drawing.FontStyle.Italic
            If _underline Then st = st Or System.Drawing.FontStyle.Underline
            Dim px As Single = _pointSize * UnitsConverter.PixelsPerInch / 72.0F
            Try
                Return New Font(If(String.IsNullOrEmpty(_family), "Arial", _family), px, st, GraphicsUnit.Pixel)
            Catch ex As ArgumentException
                Return New Font(FontFamily.GenericSansSerif, px, st, GraphicsUnit.Pixel)
            End Try
        End Function
    End Class

    ''' <summary>A solid colour or a texture image (kept in files as PNG bytes).</summary>
    <Serializable()> Public Class BackgroundStyle
        Inherits StyleBase
        Private _type As BackgroundStyleType = BackgroundStyleType.SolidColor
        Private _color As Color = Color.White
        <NonSerialized()> Private _texture As Image
        Private _textureBytes As Byte()

        Public Sub New()
        End Sub

        Friend Sub New(ByVal c As Color)
            _color = c
        End Sub

        Public Property Type() As BackgroundStyleType
            Get
                Return _type
            End Get
            Set(ByVal value As BackgroundStyleType)
                SetValue(_type, value, "Type")
            End Set
        End Property

        Public Property Color() As Color
            Get
                Return _color
            End Get
            Set(ByVal value As Color)
                SetValue(_color, value, "Color")
            End Set
        End Property

        Public Property Texture() As Image
            Get
                Return _texture
            End Get
            Set(ByVal value As Image)
                SetValue(_texture, value, "Texture")
            End Set
        End Property

        <OnSerializing()> Private Sub BeforeSave(ByVal context As StreamingContext)
            _textureBytes = Nothing
            If _texture Is Nothing Then Return
            Using ms As New MemoryStream
                Using copy As New Bitmap(_texture)
                    copy.Save(ms, Imaging.ImageFormat.Png)
                End Using
                _textureBytes = ms.ToArray()
            End Using
        End Sub

        <OnDeserialized()> Private Sub AfterLoad(ByVal context As StreamingContext)
            If _textureBytes Is Nothing Then Return
            Using ms As New MemoryStream(_textureBytes)
                Using img As Image = Image.FromStream(ms)
                    _texture = New Bitmap(img)
                End Using
            End Using
            _textureBytes = Nothing
        End Sub

        Friend Sub Paint(ByVal g As Graphics, ByVal area As RectangleF)
            If _type = BackgroundStyleType.Texture AndAlso _texture IsNot Nothing Then
                g.DrawImage(_texture, area)
            ElseIf _color.A > 0 Then
                Using b As New SolidBrush(_color)
                    g.FillRectangle(b, area)
                End Using
            End If
        End Sub
    End Class

    ''' <summary>The border drawn round a text node.</summary>
    <Serializable()> Public Class TextBorderStyle
        Inherits StyleBase
        Private _show As Boolean
        Private _color As Color = Color.Black
        Private _width As Single = 1.0F

        Public Property ShowBorder() As Boolean
            Get
                Return _show
            End Get
            Set(ByVal value As Boolean)
                SetValue(_show, value, "ShowBorder")
            End Set
        End Property

        Public Property BorderColor() As Color
            Get
                Return _color
            End Get
            Set(ByVal value As Color)
                SetValue(_color, value, "BorderColor")
            End Set
        End Property

        Public Property BorderWidth() As Single
            Get
                Return _width
            End Get
            Set(ByVal value As Single)
                SetValue(_width, value, "BorderWidth")
            End Set
        End Property
    End Class

    <Serializable()> Public Class RenderingStyle
        Inherits StyleBase
        Private _smoothing As SmoothingMode = SmoothingMode.HighQuality

        Public Property SmoothingMode() As SmoothingMode
            Get
                Return _smoothing
            End Get
            Set(ByVal value As SmoothingMode)
                SetValue(_smoothing, value, "SmoothingMode")
            End Set
        End Property
    End Class

End Namespace
