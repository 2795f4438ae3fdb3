' A Windows Forms user control that edits the outline and fill style of a diagram element and
' keeps every value in one shared StylePropertiesClass instance. Values set from outside go
' through the Property* setters, which update that instance and then the matching child control,
' detaching the child's change handler around the write so nothing is echoed back. Edits made by
' the user reach the child controls' handlers, which update the same instance and raise
' StylePropertyChanged, or NodePropertyChanged with a name and a value for outline thickness and
' outline color. Each fill style maps to a fixed gradient angle and center pair, and
' SetPropertyFillStyle turns a Syncfusion FillStyle back into one of those styles. When loading a
' solid style, set the fill style before the from color so that the to-color picker is synced as
' well.
Option Strict On
Option Explicit On 

Imports Syncfusion.Windows.Forms.Diagram
Imports System.ComponentModel

Public Class StylePropertiesControl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Enums "

    ''' <summary>
    ''' Each value except Undefined maps to a gradient angle and center pair in
    ''' StylePropertiesClass.FillStyle. Undefined (0) is the default for a new instance and has no
    ''' mapping.
    ''' </summary>
    Public Enum FillStyleValue
        Undefined = 0
        Solid = 1
        VerticalGradient = 2
        HorizontalGradient = 3
        DiagonalTopLeftBottomRight = 4
        DiagonalTopRightBottomLeft = 5
        VerticalBump = 6
        HorizontalBump = 7
    End Enum

#End Region

#Region " Class: StylePropertiesClass "

    ''' <summary>
    ''' Plain holder for the style state. GradientAngle and GradientCenter are read-only because
    ''' only the FillStyle setter derives them. Solid ties ToColor to FromColor.
    ''' </summary>
    Public Class StylePropertiesClass
        Private _outlineThickness As Single
        Private _outlineColor As System.Drawing.Color
        Private _fillStyle As FillStyleValue
        Private _fromColor As System.Drawing.Color
        Private _toColor As System.Drawing.Color
        Private _transparency As Int32
        Private _gradientAngle As Int32
        Private _gradientCenter As Single

        Public Property OutlineThickness() As Single
            Get
                Return _outlineThickness
            End Get
            Set(ByVal Value As Single)
                _outlineThickness = Value
            End Set
        End Property

        Public Property OutlineColor() As System.Drawing.Color
            Get
                Return _outlineColor
            End Get
            Set(ByVal Value As System.Drawing.Color)
                _outlineColor = Value
            End Set
        End Property

        Public Property FillStyle() As FillStyleValue
            Get
                Return _fillStyle
            End Get
            Set(ByVal Value As FillStyleValue)
                _fillStyle = Value

                ' Setting the style recomputes the angle and center pair. For example,
                ' HorizontalBump gives 90 and 0.5, and HorizontalGradient gives 180 and 1. These
                ' are the same pairs that SetFillStyle tests, so the mapping round-trips.
                ' Undefined matches no case and leaves the previous angle and center in place.
                Select Case Value
                    Case FillStyleValue.Solid
                        _gradientAngle = 0
                        _gradientCenter = 0
                        ' Solid collapses the fill to one color by copying FromColor into ToColor.
                        ' Switching back to a gradient later does not restore the earlier ToColor.
                        _toColor = _fromColor
                    Case FillStyleValue.VerticalBump
                        _gradientAngle = 0
                        _gradientCenter = 0.5
                    Case FillStyleValue.HorizontalBump
                        _gradientAngle = 90
                        _gradientCenter = 0.5
                    Case FillStyleValue.VerticalGradient
                        _gradientAngle = 270
                        _gradientCenter = 1
                    Case FillStyleValue.HorizontalGradient
                        _gradientAngle = 180
                        _gradientCenter = 1
                    Case FillStyleValue.DiagonalTopRightBottomLeft
                        _gradientAngle = 315
                        _gradientCenter = 1
                    Case FillStyleValue.DiagonalTopLeftBottomRight
                        _gradientAngle = 225
                        _gradientCenter = 1
                End Select
            End Set
        End Property

        Public Property FromColor() As System.Drawing.Color
            Get
                Return _fromColor
            End Get
            Set(ByVal Value As System.Drawing.Color)
                _fromColor = Value
                ' Keeps ToColor equal to FromColor for as long as the style is Solid.
                If _fillStyle = FillStyleValue.Solid Then
                    _toColor = _fromColor
                End If
            End Set
        End Property

        Public Property ToColor() As System.Drawing.Color
            Get
                Return _toColor
            End Get
            Set(ByVal Value As System.Drawing.Color)
                _toColor = Value
                ' While the style is Solid, the value just stored is overwritten with FromColor.
                ' In that style ToColor can change only through FromColor.
                If _fillStyle = FillStyleValue.Solid Then
                    _toColor = _fromColor
                End If
            End Set
        End Property

        Public Property Transparency() As Int32
            Get
                Return _transparency
            End Get
            Set(ByVal Value As Int32)
                _transparency = Value
            End Set
        End Property

        Public ReadOnly Property GradientAngle() As Int32
            Get
                Return _gradientAngle
            End Get
        End Property

        Public ReadOnly Property GradientCenter() As Single
            Get
                Return _gradientCenter
            End Get
        End Property

        ''' <summary>
        ''' Only Solid and Gradient types are handled. For Gradient, the exact angle and center
        ''' pairs are tested one by one. The pairs are distinct, so at most one matches. A pair that
        ''' matches none leaves FillStyle, and therefore the angle and center, unchanged.
        ''' </summary>
        Public Sub SetFillStyle(ByVal diagramFillStyle As Syncfusion.Windows.Forms.Diagram.FillStyle)
            Select Case diagramFillStyle.Type

                Case FillStyleType.Solid
                    FillStyle = FillStyleValue.Solid
                Case FillStyleType.Gradient
                    If diagramFillStyle.GradientAngle = 0 And diagramFillStyle.GradientCenter = 0.5 Then
                        FillStyle = FillStyleValue.VerticalBump
                    End If
                    If diagramFillStyle.GradientAngle = 90 And diagramFillStyle.GradientCenter = 0.5 Then
                        FillStyle = FillStyleValue.HorizontalBump
                    End If
                    If diagramFillStyle.GradientAngle = 270 And diagramFillStyle.GradientCenter = 1 Then
                        FillStyle = FillStyleValue.VerticalGradient
                    End If
                    If diagramFillStyle.GradientAngle = 180 And diagramFillStyle.GradientCenter = 1 Then
                        FillStyle = FillStyleValue.HorizontalGradient
                    End If
                    If diagramFillStyle.GradientAngle = 315 And diagramFillStyle.GradientCenter = 1 Then
                        FillStyle = FillStyleValue.DiagonalTopRightBottomLeft
                    End If
                    If diagramFillStyle.GradientAngle = 225 And diagramFillStyle.GradientCenter = 1 Then
                        FillStyle = FillStyleValue.DiagonalTopLeftBottomRight
                    End If
            End Select
        End Sub

    End Class

#End Region

#Region " Class: StylePropertyChangedEventArgs "

    ''' <summary>
    ''' Carries a reference to the control's shared myStyleProperties instance, so a handler sees
    ''' any later changes made to it.
    ''' </summary>
    Public Class StylePropertyChangedEventArgs
        Inherits EventArgs

        Private _styleProperties As StylePropertiesClass

        Public Property StyleProperties() As StylePropertiesClass
            Get
                Return _styleProperties
            End Get
            Set(ByVal Value As StylePropertiesClass)
                _styleProperties = Value
            End Set
        End Property

        Public Sub New(ByVal newStyleProperties As StylePropertiesClass)
            StyleProperties = newStyleProperties
        End Sub

    End Class

#End Region

#Region " Properties "

    ''' <summary>
    ''' The single state object that every Property* setter and every child-control handler reads
    ''' and writes. Each StylePropertyChanged event passes this same instance.
    ''' </summary>
    Private myStyleProperties As New StylePropertiesClass

    ''' <summary>
    ''' NodePropertyChanged is raised only for outline thickness ("LineWidth") and outline color
    ''' ("LineColor"). StylePropertyChanged covers fill style, both fill colors and transparency.
    ''' </summary>
    Public Event NodePropertyChanged(ByVal sender As Object, ByVal e As PropertiesControl.PropertyChangedEventArgs)
    Public Event StylePropertyChanged(ByVal sender As Object, ByVal e As StylePropertyChangedEventArgs)

    Public Property PropertyOutlineThickness() As Single
        Get
            Return myStyleProperties.OutlineThickness
        End Get
        Set(ByVal Value As Single)
            ' An out-of-range value is reset to Minimum rather than clamped, so a value above
            ' Maximum also becomes Minimum. Without this check, assigning it to the NumericUpDown
            ' would throw ArgumentOutOfRangeException.
            If Value < CType(nudOutlineThickness.Minimum, Single) Or Value > CType(nudOutlineThickness.Maximum, Single) Then
                Value = CType(nudOutlineThickness.Minimum, Single)
            End If
            myStyleProperties.OutlineThickness = Value
            ' The handler is detached so that a programmatic update does not raise
            ' NodePropertyChanged back to the caller. The same pattern is used for every picker
            ' below.
            RemoveHandler nudOutlineThickness.ValueChanged, AddressOf nudOutlineThickness_ValueChanged
            nudOutlineThickness.Value = CDec(Value)
            AddHandler nudOutlineThickness.ValueChanged, AddressOf nudOutlineThickness_ValueChanged
        End Set
    End Property

    Public Property PropertyOutlineColor() As System.Drawing.Color
        Get
            Return myStyleProperties.OutlineColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            myStyleProperties.OutlineColor = Value
            RemoveHandler cpkOutlineColor.ColorChanged, AddressOf cpkOutlineColor_ColorChanged
            cpkOutlineColor.Color = Value
            AddHandler cpkOutlineColor.ColorChanged, AddressOf cpkOutlineColor_ColorChanged
        End Set
    End Property

    Public Property PropertyFillStyle() As FillStyleValue
        Get
            Return myStyleProperties.FillStyle
        End Get
        Set(ByVal Value As FillStyleValue)
            myStyleProperties.FillStyle = Value
            ' The texts written here must match the items added in the Load handler and the
            ' normalized keys in cmbFillStyles_ValueChanged. Undefined sets no text, so the combo
            ' keeps whatever it showed before.
            RemoveHandler cmbFillStyles.ValueChanged, AddressOf cmbFillStyles_ValueChanged
            Select Case Value
                Case FillStyleValue.Solid
                    cmbFillStyles.Text = "Solid"
                Case FillStyleValue.VerticalGradient
                    cmbFillStyles.Text = "Vertical Gradient"
                Case FillStyleValue.HorizontalGradient
                    cmbFillStyles.Text = "Horizontal Gradient"
                Case FillStyleValue.DiagonalTopLeftBottomRight
                    cmbFillStyles.Text = "Diagonal Left Right Gradient"
                Case FillStyleValue.DiagonalTopRightBottomLeft
                    cmbFillStyles.Text = "Diagonal Right Left Gradient"
                Case FillStyleValue.VerticalBump
                    cmbFillStyles.Text = "Vertical Bump"
                Case FillStyleValue.HorizontalBump
                    cmbFillStyles.Text = "Horizontal Bump"
            End Select
            AddHandler cmbFillStyles.ValueChanged, AddressOf cmbFillStyles_ValueChanged
        End Set
    End Property

    Public Property PropertyFromColor() As System.Drawing.Color
        Get
            Return myStyleProperties.FromColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' The stored from color is set first so that StylePropertiesClass copies it into
            ' ToColor when the style is Solid. The to-color picker is then synced to match, with
            ' its handler detached.
            myStyleProperties.FromColor = Value
            RemoveHandler cpkFromColor.ColorChanged, AddressOf cpkFromColor_ColorChanged
            cpkFromColor.Color = Value
            ' This reads the current fill style, so a Solid style must already be set here for the
            ' to-color picker to follow.
            If Me.PropertyFillStyle = FillStyleValue.Solid Then
                myStyleProperties.ToColor = myStyleProperties.FromColor
                RemoveHandler cpkToColor.ColorChanged, AddressOf cpkToColor_ColorChanged
                cpkToColor.Color = Value
                AddHandler cpkToColor.ColorChanged, AddressOf cpkToColor_ColorChanged
            End If
            AddHandler cpkFromColor.ColorChanged, AddressOf cpkFromColor_ColorChanged
        End Set
    End Property

    Public Property PropertyToColor() As System.Drawing.Color
        Get
            Return myStyleProperties.ToColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' Under Solid, the stored ToColor stays equal to FromColor, but the picker still shows
            ' Value. The picker and the state can therefore differ while that style is active.
            myStyleProperties.ToColor = Value
            RemoveHandler cpkToColor.ColorChanged, AddressOf cpkToColor_ColorChanged
            cpkToColor.Color = Value
            AddHandler cpkToColor.ColorChanged, AddressOf cpkToColor_ColorChanged
        End Set
    End Property

    Public Property PropertyTransparency() As Int32
        Get
            Return myStyleProperties.Transparency
        End Get
        Set(ByVal Value As Int32)
            myStyleProperties.Transparency = Value
            ' No handler is detached here because the control listens only to Scroll, which
            ' ScrollBar raises for user interaction rather than for Value assignment. Value must
            ' lie within the scroll bar's Minimum and Maximum, or ScrollBar throws.
            sbrTransparency.Value = Value
        End Set
    End Property

    Public ReadOnly Property GradientAngle() As Int32
        Get
            Return myStyleProperties.GradientAngle
        End Get
    End Property

    Public ReadOnly Property GradientCenter() As Single
        Get
            Return myStyleProperties.GradientCenter
        End Get
    End Property

    ''' <summary>
    ''' Does the same mapping as StylePropertiesClass.SetFillStyle, but through PropertyFillStyle,
    ''' so the combo text updates too. It also shows or hides the to-color label and picker. A
    ''' Gradient whose angle and center match no pair still shows the to-color controls, but the
    ''' fill style stays unchanged.
    ''' </summary>
    Public Sub SetPropertyFillStyle(ByVal fillstyle As FillStyle)
        Select Case fillstyle.Type

            Case FillStyleType.Solid
                PropertyFillStyle = FillStyleValue.Solid
                lblTo.Visible = False
                cpkToColor.Visible = False
            Case FillStyleType.Gradient
                lblTo.Visible = True
                cpkToColor.Visible = True
                If fillstyle.GradientAngle = 0 And fillstyle.GradientCenter = 0.5 Then
                    PropertyFillStyle = FillStyleValue.VerticalBump
                End If
                If fillstyle.GradientAngle = 90 And fillstyle.GradientCenter = 0.5 Then
                    PropertyFillStyle = FillStyleValue.HorizontalBump
                End If
                If fillstyle.GradientAngle = 270 And fillstyle.GradientCenter = 1 Then
                    PropertyFillStyle = FillStyleValue.VerticalGradient
                End If
                If fillstyle.GradientAngle = 180 And fillstyle.GradientCenter = 1 Then
                    PropertyFillStyle = FillStyleValue.HorizontalGradient
                End If
                If fillstyle.GradientAngle = 315 And fillstyle.GradientCenter = 1 Then
                    PropertyFillStyle = FillStyleValue.DiagonalTopRightBottomLeft
                End If
                If fillstyle.GradientAngle = 225 And fillstyle.GradientCenter = 1 Then
                    PropertyFillStyle = FillStyleValue.DiagonalTopLeftBottomRight
                End If
        End Select
    End Sub

#End Region

#Region " Form Events "

    ''' <summary>
    ''' The items are added only at run time, so the designer never serializes them. Their texts
    ''' must match the strings used by PropertyFillStyle and by the normalized keys below.
    ''' </summary>
    Private Sub StylePropertiesControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not Me.DesignMode Then
            With cmbFillStyles
                .Items.Add("Solid", "Solid")
                .Items.Add("Vertical Gradient", "Vertical Gradient")
                .Items.Add("Horizontal Gradient", "Horizontal Gradient")
                .Items.Add("Diagonal Left Right Gradient", "Diagonal Left Right Gradient")
                .Items.Add("Diagonal Right Left Gradient", "Diagonal Right Left Gradient")
                .Items.Add("Vertical Bump", "Vertical Bump")
                .Items.Add("Horizontal Bump", "Horizontal Bump")
            End With
        End If
    End Sub

    ''' <summary>
    ''' The to-color controls are shown by default and hidden only for the exact text "Solid",
    ''' because a solid fill uses FromColor alone.
    ''' </summary>
    Private Sub cmbFillStyles_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFillStyles.ValueChanged
        lblTo.Visible = True
        cpkToColor.Visible = True
        If cmbFillStyles.Text = "Solid" Then
            lblTo.Visible = False
            cpkToColor.Visible = False
        End If
        ' The text is lowercased and its spaces are removed. For example, "Diagonal Left Right
        ' Gradient" becomes "diagonalleftrightgradient" and maps to DiagonalTopLeftBottomRight.
        ' Text that matches no case leaves the style unchanged, but the event below is still
        ' raised.
        Select Case cmbFillStyles.Text.ToLower.Replace(" ", "")
            Case "solid"
                myStyleProperties.FillStyle = FillStyleValue.Solid
            Case "verticalgradient"
                myStyleProperties.FillStyle = FillStyleValue.VerticalGradient
            Case "horizontalgradient"
                myStyleProperties.FillStyle = FillStyleValue.HorizontalGradient
            Case "diagonalleftrightgradient"
                myStyleProperties.FillStyle = FillStyleValue.DiagonalTopLeftBottomRight
            Case "diagonalrightleftgradient"
                myStyleProperties.FillStyle = FillStyleValue.DiagonalTopRightBottomLeft
            Case "verticalbump"
                myStyleProperties.FillStyle = FillStyleValue.VerticalBump
            Case "horizontalbump"
                myStyleProperties.FillStyle = FillStyleValue.HorizontalBump
        End Select
        ' The sender passed on is the child control that changed, not this user control. Every
        ' handler below does the same.
        RaiseEvent StylePropertyChanged(sender, New StylePropertyChangedEventArgs(myStyleProperties))

    End Sub

    Private Sub cpkFromColor_ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cpkFromColor.ColorChanged
        ' Under Solid, StylePropertiesClass also copies this color into ToColor. The hidden
        ' to-color picker is not updated here.
        myStyleProperties.FromColor = cpkFromColor.Color
        RaiseEvent StylePropertyChanged(sender, New StylePropertyChangedEventArgs(myStyleProperties))
    End Sub

    Private Sub cpkToColor_ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cpkToColor.ColorChanged
        ' Under Solid, StylePropertiesClass replaces this value with FromColor, so the event
        ' carries FromColor as the to color.
        myStyleProperties.ToColor = cpkToColor.Color
        RaiseEvent StylePropertyChanged(sender, New StylePropertyChangedEventArgs(myStyleProperties))
    End Sub

    Private Sub nudOutlineThickness_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudOutlineThickness.ValueChanged
        ' NumericUpDown.Value is a Decimal, so it is narrowed to Single to fit the stored
        ' thickness.
        myStyleProperties.OutlineThickness = CType(nudOutlineThickness.Value, Single)
        ' Consumers apply NodePropertyChanged by name, so "LineWidth" and "LineColor" must match
        ' the names the receiver expects.
        Dim newNodeEventArgs As New PropertiesControl.PropertyChangedEventArgs
        newNodeEventArgs.PropertyName = "LineWidth"
        newNodeEventArgs.PropertyValue = myStyleProperties.OutlineThickness
        RaiseEvent NodePropertyChanged(sender, newNodeEventArgs)
    End Sub

    Private Sub cpkOutlineColor_ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cpkOutlineColor.ColorChanged
        myStyleProperties.OutlineColor = cpkOutlineColor.Color
        Dim newNodeEventArgs As New PropertiesControl.PropertyChangedEventArgs
        newNodeEventArgs.PropertyName = "LineColor"
        newNodeEventArgs.PropertyValue = myStyleProperties.OutlineColor
        RaiseEvent NodePropertyChanged(sender, newNodeEventArgs)
    End Sub

    ''' <summary>
    ''' Scroll can fire several times during a single drag, and each time raises
    ''' StylePropertyChanged with the current value.
    ''' </summary>
    Private Sub sbrTransparency_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles sbrTransparency.Scroll
        myStyleProperties.Transparency = sbrTransparency.Value
        RaiseEvent StylePropertyChanged(sender, New StylePropertyChangedEventArgs(myStyleProperties))
    End Sub

    Private Sub cmdTransparentOutline_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTransparentOutline.Click
        ' Only the picker is set here. The stored outline color and NodePropertyChanged change
        ' only through cpkOutlineColor_ColorChanged, if the picker raises ColorChanged for this
        ' assignment.
        cpkOutlineColor.Color = System.Drawing.Color.Transparent
    End Sub

#End Region

End Class
