' A user control for editing a text background: its fill colour, whether a border is shown, the
' border colour and the border thickness. All four values live in one shared
' TextBackgroundPropertiesClass instance. Values flow in two directions. The Property... setters
' store a value and copy it into the matching child control, with that control's change handler
' detached so no event is raised. A user's edit runs the control's handler instead, which copies
' the control's value into the shared instance and raises NodePropertyChanged with a property name
' and value. The border colour and thickness inputs are enabled only while the show-border box is
' checked.
Imports System.ComponentModel

Partial Public Class TextBackgroundPropertiesControl
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Public Classes "
    ''' <summary>
    ''' Event data that carries a whole TextBackgroundPropertiesClass instance, not a single name
    ''' and value pair.
    ''' </summary>
    Public Class TextBackgroundPropertyChangedEventArgs
        Inherits EventArgs
        Private _textBackgroundProperties As TextBackgroundPropertiesClass
        Property TextBackgroundProperties() As TextBackgroundPropertiesClass
            Get
                Return Me._textBackgroundProperties
            End Get
            Set(ByVal Value As TextBackgroundPropertiesClass)
                Me._textBackgroundProperties = Value
            End Set
        End Property

        Public Sub New(ByVal newTextBackgroundProperties As TextBackgroundPropertiesClass)
            Me.TextBackgroundProperties = newTextBackgroundProperties
        End Sub
    End Class

    ''' <summary>
    ''' A plain holder with no validation. A new instance has empty colours, ShowBorder set to False
    ''' and a thickness of 0 until values are assigned.
    ''' </summary>
    Public Class TextBackgroundPropertiesClass
        Private _backgroundColor As System.Drawing.Color
        Private _showBorder As Boolean
        Private _borderColor As System.Drawing.Color
        Private _borderThickness As Integer

        Public Sub New()
            'nothing to implement
        End Sub

        Public Property BackgroundColor() As System.Drawing.Color
            Get
                Return _backgroundColor
            End Get
            Set(ByVal Value As System.Drawing.Color)
                _backgroundColor = Value
            End Set
        End Property

        Public Property ShowBorder() As Boolean
            Get
                Return _showBorder
            End Get
            Set(ByVal Value As Boolean)
                _showBorder = Value
            End Set
        End Property

        Public Property BorderColor() As System.Drawing.Color
            Get
                Return _borderColor
            End Get
            Set(ByVal Value As System.Drawing.Color)
                _borderColor = Value
            End Set
        End Property

        Public Property BorderThickness() As Integer
            Get
                Return _borderThickness
            End Get
            Set(ByVal Value As Integer)
                _borderThickness = Value
            End Set
        End Property
    End Class
#End Region

#Region " Property Declarations "
    ''' <summary>
    ''' Raised only from the child-control handlers below, once per user edit. Each raise names one
    ''' property and its new value.
    ''' </summary>
    Public Event NodePropertyChanged As NodePropertyChangedEventHandler
    ''' <summary>
    ''' The single shared state behind every Property... getter. The getters return these stored
    ''' values, not whatever the child controls currently show.
    ''' </summary>
    Dim myTextBackgroundProperties As TextBackgroundPropertiesClass = New TextBackgroundPropertiesClass()


    Public Event TextBackgroundPropertyChanged As TextBackgroundPropertyChangedEventHandler
    Public Delegate Sub TextBackgroundPropertyChangedEventHandler(ByVal sender As Object, ByVal e As TextBackgroundPropertyChangedEventArgs)
    ''' <summary>
    ''' Listeners receive the child control that changed as sender, not this user control.
    ''' </summary>
    Public Delegate Sub NodePropertyChangedEventHandler(ByVal sender As Object, ByVal e As PropertiesControl.PropertyChangedEventArgs)


    ''' <summary>
    ''' The value is stored before the picker is updated. Detaching cpkBackgroundColor_ColorChanged
    ''' for that update keeps code-driven changes from being reported as user edits through
    ''' NodePropertyChanged.
    ''' </summary>
    Public Property PropertyBackgroundColor() As System.Drawing.Color
        Get
            Return myTextBackgroundProperties.BackgroundColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            myTextBackgroundProperties.BackgroundColor = Value
            RemoveHandler cpkBackgroundColor.ColorChanged, AddressOf Me.cpkBackgroundColor_ColorChanged
            'these two lines prevent value changed event from firing
            Me.cpkBackgroundColor.Color = Value
            AddHandler Me.cpkBackgroundColor.ColorChanged, AddressOf Me.cpkBackgroundColor_ColorChanged
        End Set
    End Property

    ''' <summary>
    ''' The handler is detached here, so the enable step it would normally perform is done directly
    ''' in this setter.
    ''' </summary>
    Public Property PropertyShowBorder() As Boolean
        Get
            Return myTextBackgroundProperties.ShowBorder
        End Get
        Set(ByVal Value As Boolean)
            myTextBackgroundProperties.ShowBorder = Value
            RemoveHandler chkShowBorder.CheckedChanged, AddressOf Me.chkShowBorder_CheckedChanged
            'these two lines prevent value changed event from firing
            Me.chkShowBorder.Checked = Value
            Me.EnableBorderPropertyFields(Me.chkShowBorder.Checked)
            AddHandler Me.chkShowBorder.CheckedChanged, AddressOf Me.chkShowBorder_CheckedChanged
        End Set
    End Property

    Public Property PropertyBorderColor() As System.Drawing.Color
        Get
            Return myTextBackgroundProperties.BorderColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            myTextBackgroundProperties.BorderColor = Value
            RemoveHandler cpkBorderColor.ColorChanged, AddressOf Me.cpkBorderColor_ColorChanged
            'these two lines prevent value changed event from firing
            Me.cpkBorderColor.Color = Value
            AddHandler Me.cpkBorderColor.ColorChanged, AddressOf Me.cpkBorderColor_ColorChanged
        End Set
    End Property

    ''' <summary>
    ''' Out-of-range input is not clamped to the nearest bound; it falls back to the minimum. For
    ''' example, with Minimum 1 and Maximum 10, a value of 15 or -3 is stored and shown as 1.
    ''' </summary>
    Public Property PropertyBorderThickness() As Integer
        Get
            Return myTextBackgroundProperties.BorderThickness
        End Get
        Set(ByVal Value As Integer)
            If Value < Me.nudBorderThickness.Minimum Or Value > Me.nudBorderThickness.Maximum Then
                Value = CInt(Me.nudBorderThickness.Minimum)
            End If
            myTextBackgroundProperties.BorderThickness = Value
            RemoveHandler nudBorderThickness.ValueChanged, AddressOf Me.nudBorderThickness_ValueChanged
            'these two lines prevent value changed event from firing
            Me.nudBorderThickness.Value = Value
            AddHandler Me.nudBorderThickness.ValueChanged, AddressOf Me.nudBorderThickness_ValueChanged
        End Set
    End Property

    ''' <summary>
    ''' Turns the border colour and thickness inputs on or off together. Their stored values stay
    ''' unchanged while the inputs are disabled.
    ''' </summary>
    Public Sub EnableBorderPropertyFields(ByVal enabled As Boolean)
        Me.cpkBorderColor.Enabled = enabled
        Me.nudBorderThickness.Enabled = enabled
    End Sub

#End Region

#Region " UI Controls "
    ''' <summary>
    ''' The state is updated and listeners are notified before the border inputs are enabled or
    ''' disabled. So a listener runs while the old enabled state still applies.
    ''' </summary>
    Private Sub chkShowBorder_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowBorder.CheckedChanged
        myTextBackgroundProperties.ShowBorder = chkShowBorder.Checked
        Dim Args As New PropertiesControl.PropertyChangedEventArgs()
        Args.PropertyName = "ShowBorder"
        Args.PropertyValue = myTextBackgroundProperties.ShowBorder
        RaiseEvent NodePropertyChanged(sender, Args)
        Me.EnableBorderPropertyFields(Me.chkShowBorder.Checked)
    End Sub

    ''' <summary>
    ''' Reads the picker's Value rather than the Color property that the setter writes, and casts it
    ''' to a Color before storing it.
    ''' </summary>
    Private Sub cpkBackgroundColor_ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cpkBackgroundColor.ColorChanged
        myTextBackgroundProperties.BackgroundColor = CType(Me.cpkBackgroundColor.Value, System.Drawing.Color)
        Dim Args As New PropertiesControl.PropertyChangedEventArgs()
        Args.PropertyName = "BackgroundColor"
        Args.PropertyValue = myTextBackgroundProperties.BackgroundColor
        RaiseEvent NodePropertyChanged(sender, Args)
    End Sub

    Private Sub cpkBorderColor_ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cpkBorderColor.ColorChanged
        myTextBackgroundProperties.BorderColor = CType(Me.cpkBorderColor.Value, System.Drawing.Color)
        Dim Args As New PropertiesControl.PropertyChangedEventArgs()
        Args.PropertyName = "BorderColor"
        Args.PropertyValue = myTextBackgroundProperties.BorderColor
        RaiseEvent NodePropertyChanged(sender, Args)
    End Sub

    ''' <summary>
    ''' CInt rounds the NumericUpDown decimal to the nearest integer, with ties going to the even
    ''' number, so 2.5 becomes 2.
    ''' </summary>
    Private Sub nudBorderThickness_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBorderThickness.ValueChanged
        myTextBackgroundProperties.BorderThickness = CInt(Me.nudBorderThickness.Value)
        Dim Args As New PropertiesControl.PropertyChangedEventArgs()
        ' The name sent is "BorderWidth" even though the stored property is BorderThickness.
        ' Listeners must match on "BorderWidth" to see thickness changes.
        Args.PropertyName = "BorderWidth"
        Args.PropertyValue = myTextBackgroundProperties.BorderThickness
        RaiseEvent NodePropertyChanged(sender, Args)
    End Sub

    ''' <summary>
    ''' The picker's colour is set while its handler is still attached. Any ColorChanged the picker
    ''' raises therefore goes through cpkBackgroundColor_ColorChanged and notifies listeners, unlike
    ''' an assignment through PropertyBackgroundColor.
    ''' </summary>
    Private Sub cmdTransparentBackground_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTransparentBackground.Click
        Me.cpkBackgroundColor.Color = System.Drawing.Color.Transparent
    End Sub

#End Region



End Class
