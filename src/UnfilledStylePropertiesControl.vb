' A user control that edits the outline thickness and colour of unfilled shapes, keeping the
' current values in a shared UnfilledStylePropertiesClass instance. Callers set values through
' PropertyOutlineThickness and PropertyOutlineColor, which update the stored object and the editor
' while that editor's change handler is detached, so these programmatic updates raise no event.
' When the user changes an editor, its handler writes the value into the stored object and raises
' NodePropertyChanged under the name "LineWidth" or "LineColor".
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System

Public Class UnfilledStylePropertiesControl
    Inherits System.Windows.Forms.UserControl

#Region " Classes "

    ''' <summary>
    ''' Holds a reference to the properties object rather than a copy, so later changes to that
    ''' object are visible through these args.
    ''' </summary>
    Public Class UnfilledStylePropertyChangedEventArgs
        Inherits EventArgs

#Region " Members "

        Private _unfilledStyleProperties As UnfilledStylePropertiesClass

#End Region

#Region " Constructor "

        Public Sub New(ByVal newUnfilledStyleProperties As UnfilledStylePropertiesClass)
            MyBase.New()
            UnfilledStyleProperties = newUnfilledStyleProperties
        End Sub

#End Region

#Region " Properties "

        Public Property UnfilledStyleProperties() As UnfilledStylePropertiesClass
            Get
                Return _unfilledStyleProperties
            End Get
            Set(ByVal Value As UnfilledStylePropertiesClass)
                _unfilledStyleProperties = Value

            End Set
        End Property

#End Region

    End Class

    ''' <summary>
    ''' A plain holder for the two outline values, shared by reference between this control and its
    ''' event args.
    ''' </summary>
    Public Class UnfilledStylePropertiesClass

#Region " Properties "

        ''' <summary>
        ''' Gets or Sets OutlineThickness
        ''' </summary>
        Public Property OutlineThickness() As Single
            Get
                Return _outlineThickness
            End Get
            Set(ByVal Value As Single)
                _outlineThickness = Value
            End Set
        End Property
        Private _outlineThickness As Single

        ''' <summary>
        ''' Gets or Sets OutlineColor
        ''' </summary>
        Public Property OutlineColor() As Color
            Get
                Return _outlineColor
            End Get
            Set(ByVal Value As Color)
                _outlineColor = Value
            End Set
        End Property
        Private _outlineColor As Color

#End Region

    End Class

#End Region

#Region " Events "

    Public Event NodePropertyChanged(ByVal sender As Object, ByVal e As PropertiesControl.PropertyChangedEventArgs)
    Public Event UnfilledStylePropertyChanged(ByVal sender As Object, ByVal e As UnfilledStylePropertyChangedEventArgs)

#End Region

#Region " Members "

    ''' <summary>
    ''' Created up front so the getters and change handlers have an object to read and write before
    ''' any caller assigns one.
    ''' </summary>
    Private myUnfilledStyleProperties As New UnfilledStylePropertiesClass 'NOTE: this is needed because property is being returned

#End Region

#Region " Constructor "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region " Properties "

    Public Property PropertyOutlineThickness() As Single
        Get
            Return myUnfilledStyleProperties.OutlineThickness
        End Get
        Set(ByVal Value As Single)
            ' Out-of-range values fall back to Minimum, not the nearest bound: with a range of 0
            ' to 10, both -3 and 12 become 0. This also keeps the next assignment to the numeric
            ' editor within its range.
            If Value < CSng(nudOutlineThickness.Minimum) Or Value > CSng(nudOutlineThickness.Maximum) Then
                Value = CSng(nudOutlineThickness.Minimum)
            End If
            myUnfilledStyleProperties.OutlineThickness = Value

            ' The handler is detached so that setting the editor's value does not write back and
            ' raise NodePropertyChanged; it is reattached afterwards so user edits are reported
            ' again.
            RemoveHandler nudOutlineThickness.ValueChanged, AddressOf nudOutlineThickness_ValueChanged
            nudOutlineThickness.Value = CDec(Value)
            AddHandler nudOutlineThickness.ValueChanged, AddressOf nudOutlineThickness_ValueChanged
        End Set
    End Property

    Public Property PropertyOutlineColor() As Color
        Get
            Return myUnfilledStyleProperties.OutlineColor
        End Get
        Set(ByVal Value As Color)
            myUnfilledStyleProperties.OutlineColor = Value
            ' This follows the same detach and reattach pattern as the thickness setter, but
            ' colour values are passed through without any range check.
            RemoveHandler cpkOutlineColor.ColorChanged, AddressOf cpkOutlineColor_ColorChanged
            cpkOutlineColor.Color = Value
            AddHandler cpkOutlineColor.ColorChanged, AddressOf cpkOutlineColor_ColorChanged
        End Set
    End Property

    ''' <summary>
    ''' Assigning here swaps the backing object without refreshing either editor, so the editors may
    ''' show old values until the Property setters are called.
    ''' </summary>
    Public Property UnfilledStyleProperties() As UnfilledStylePropertiesClass
        Get
            Return myUnfilledStyleProperties
        End Get
        Set(ByVal Value As UnfilledStylePropertiesClass)
            myUnfilledStyleProperties = Value
        End Set
    End Property

#End Region

#Region " Event Handlers "

    Private Sub nudOutlineThickness_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudOutlineThickness.ValueChanged
        ' The value is written through the property into the current backing object and read back
        ' from the same object for the event.
        UnfilledStyleProperties.OutlineThickness = Convert.ToSingle(nudOutlineThickness.Value)

        Dim newArgs As New PropertiesControl.PropertyChangedEventArgs()

        ' Listeners receive the name "LineWidth", not the name of this control's property.
        newArgs.PropertyName = "LineWidth"
        newArgs.PropertyValue = myUnfilledStyleProperties.OutlineThickness

        ' The sender is the numeric editor that changed, not this control.
        RaiseEvent NodePropertyChanged(sender, newArgs)

    End Sub

    Private Sub cpkOutlineColor_ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cpkOutlineColor.ColorChanged
        UnfilledStyleProperties.OutlineColor = cpkOutlineColor.Color

        Dim newArgs As New PropertiesControl.PropertyChangedEventArgs()

        ' The colour is reported under "LineColor", which mirrors the "LineWidth" naming used for
        ' thickness.
        newArgs.PropertyName = "LineColor"
        newArgs.PropertyValue = myUnfilledStyleProperties.OutlineColor

        RaiseEvent NodePropertyChanged(sender, newArgs)
    End Sub

#End Region


End Class
