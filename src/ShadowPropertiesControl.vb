Imports Infragistics.Win

''' <summary>
''' User Control for altering the shadow properties of a selected 
''' node or nodes
''' </summary>
Public Class ShadowPropertiesControl
    Inherits System.Windows.Forms.UserControl

#Region "Private Declarations"

    ''' <summary>
    ''' This single instance is the one handed out in ShadowPropertyChangedEventArgs. It is not
    ''' copied, so a receiver that keeps it will see later edits made in this control.
    ''' </summary>
    Private myShadowProperties As New ShadowPropertiesClass

#End Region

#Region "Public Property Access"

    Public Event NodePropertyChanged(ByVal sender As Object, ByVal e As BusinessCardVersion3.PropertiesControl.PropertyChangedEventArgs)

    Public Event ShadowPropertyChanged(ByVal sender As Object, ByVal e As BusinessCardVersion3.ShadowPropertiesControl.ShadowPropertyChangedEventArgs)

    Public Class ShadowPropertyChangedEventArgs
        Inherits System.EventArgs

        Private _shadowProperties As ShadowPropertiesClass

        Public Property ShadowProperties() As ShadowPropertiesClass
            Get
                Return _shadowProperties
            End Get
            Set(ByVal Value As ShadowPropertiesClass)
                _shadowProperties = Value
            End Set
        End Property

        ''' <summary>
        ''' The constructor stores the reference it is given, not a copy.
        ''' </summary>
        Sub New(ByVal newShadowProperties As ShadowPropertiesClass)
            ShadowProperties = newShadowProperties
        End Sub

    End Class

    ''' <summary>
    ''' This is a plain value holder with no validation. Color can be Color.Empty, which is the
    ''' color picker's initial value.
    ''' </summary>
    Public Class ShadowPropertiesClass

        Private _show As Boolean
        Private _color As System.Drawing.Color
        Private _transparency As Integer
        Private _xOffset As Single
        Private _yOffset As Single

        Public Property Show() As Boolean
            Get
                Return _show
            End Get
            Set(ByVal Value As Boolean)
                _show = Value
            End Set
        End Property

        Public Property Color() As System.Drawing.Color
            Get
                Return _color
            End Get
            Set(ByVal Value As System.Drawing.Color)
                _color = Value
            End Set
        End Property

        ''' <summary>
        ''' The value comes from sbrTransparency, whose Maximum is 255 in the designer. No range is
        ''' enforced in this class.
        ''' </summary>
        Public Property Transparency() As Integer
            Get
                Return _transparency
            End Get
            Set(ByVal Value As Integer)
                _transparency = Value
            End Set
        End Property

        Public Property XOffset() As Single
            Get
                Return _xOffset
            End Get
            Set(ByVal Value As Single)
                _xOffset = Value
            End Set
        End Property

        Public Property YOffset() As Single
            Get
                Return _yOffset
            End Get
            Set(ByVal Value As Single)
                _yOffset = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Sets or gets the shadow show attribute
    ''' </summary>
    Public Property PropertyShow() As Boolean
        Get
            Return myShadowProperties.Show
        End Get
        Set(ByVal Value As Boolean)
            myShadowProperties.Show = Value
            ' Enabling or disabling the fields does not depend on the check box event, so it
            ' happens even while that handler is detached.
            EnableShadowPropertyFields(Value)
            ' Detach the handler so that setting the value from code does not raise
            ' NodePropertyChanged and send the same value back to the host.
            RemoveHandler chkShowShadow.CheckedChanged, AddressOf chkShowShadow_CheckedChanged
            chkShowShadow.Checked = Value
            AddHandler chkShowShadow.CheckedChanged, AddressOf chkShowShadow_CheckedChanged
        End Set
    End Property

    ''' <summary>
    ''' Sets or gets the shadow color
    ''' </summary>
    Public Property PropertyColor() As System.Drawing.Color
        Get
            Return myShadowProperties.Color
        End Get
        Set(ByVal Value As System.Drawing.Color)
            myShadowProperties.Color = Value
            ' The handler is detached for the same reason as in PropertyShow, so a programmatic
            ' color change is not reported as a user edit.
            RemoveHandler cpkShadowColor.ColorChanged, AddressOf cpkShadowColor_ColorChanged
            cpkShadowColor.Color = Value
            AddHandler cpkShadowColor.ColorChanged, AddressOf cpkShadowColor_ColorChanged
        End Set
    End Property

    ''' <summary>
    ''' Sets or gets the shadow transparency
    ''' </summary>
    Public Property PropertyTransparency() As Integer
        Get
            Return myShadowProperties.Transparency
        End Get
        Set(ByVal Value As Integer)
            myShadowProperties.Transparency = Value
            ' This setter does not detach a handler, because the transparency handler listens to
            ' Scroll rather than to a value-changed event.
            sbrTransparency.Value = Value
        End Set
    End Property

    ''' <summary>
    ''' Sets or gets the shadow X offset value
    ''' </summary>
    Public Property PropertyXOffset() As Single
        Get
            Return myShadowProperties.XOffset
        End Get
        Set(ByVal Value As Single)
            myShadowProperties.XOffset = Value
            ' The offset text is written with the current culture's format, and CSng parses it
            ' back with the same culture.
            txtXOffset.Text = Value.ToString
        End Set
    End Property

    ''' <summary>
    ''' Sets or gets the shadow y offset value
    ''' </summary>
    Public Property PropertyYOffset() As Single
        Get
            Return myShadowProperties.YOffset
        End Get
        Set(ByVal Value As Single)
            myShadowProperties.YOffset = Value
            txtYOffset.Text = Value.ToString
        End Set
    End Property

#End Region

#Region "Subroutines"

    ''' <summary>
    ''' Enables or disables GUI shadow property fields based 
    ''' on the input parameter
    ''' </summary>
    ''' <param name="enabled">
    ''' Flag determining whether shadow property fields should 
    ''' be enabled or not
    ''' </param>
    Private Sub EnableShadowPropertyFields(ByVal enabled As Boolean)
        'enable/disable shadow color control
        Me.cpkShadowColor.Enabled = enabled

        'enable/disable transparency scroll bar
        Me.sbrTransparency.Enabled = enabled

        'enable/disable x offset text entry
        Me.txtXOffset.Enabled = enabled

        'enable/disable y offset text entry
        Me.txtYOffset.Enabled = enabled
    End Sub

#End Region

    ''' <summary>
    ''' InitializeComponent must run before any Property setter is used, because every setter writes
    ''' to a child control.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Fires when the show shadow check box value changes
    ''' </summary>
    Private Sub chkShowShadow_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowShadow.CheckedChanged
        'store the shadow visibility locally
        Me.myShadowProperties.Show = chkShowShadow.Checked
        'and enable or disable the rest of the shadow property fields 
        ' accordingly
        EnableShadowPropertyFields(chkShowShadow.Checked)

        'fire shadow visible changed
        Dim newNodeEventArgs As New PropertiesControl.PropertyChangedEventArgs
        ' The host matches on this property name string, so it must not be changed here alone.
        newNodeEventArgs.PropertyName = "ShadowVisible"
        newNodeEventArgs.PropertyValue = myShadowProperties.Show
        RaiseEvent NodePropertyChanged(sender, newNodeEventArgs)
    End Sub

    ''' <summary>
    ''' Fires when the shadow transparency is changed
    ''' </summary>
    Private Sub sbrTransparency_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles sbrTransparency.Scroll
        'store the shadow transparency locally
        Me.myShadowProperties.Transparency = sbrTransparency.Value

        'fire shadow transparency event
        RaiseEvent ShadowPropertyChanged(sender, New ShadowPropertyChangedEventArgs(myShadowProperties))
    End Sub

    ''' <summary>
    ''' Fires when the shadow color changes
    ''' </summary>
    Private Sub cpkShadowColor_ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cpkShadowColor.ColorChanged
        'store the shadow color locally
        Me.myShadowProperties.Color = cpkShadowColor.Color

        'fire shadow color changed
        Dim newNodeEventArgs As New PropertiesControl.PropertyChangedEventArgs
        newNodeEventArgs.PropertyName = "ShadowColor"
        newNodeEventArgs.PropertyValue = myShadowProperties.Color
        RaiseEvent NodePropertyChanged(sender, newNodeEventArgs)
    End Sub

    ''' <summary>
    ''' Fires after the x offset is changed
    ''' </summary>
    Private Sub txtXOffset_AfterExitEditMode(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtXOffset.AfterExitEditMode
        'store the shadow x offset
        ' Text that is not a number leaves the offset as it was, and the box shows it again
        ' (so in the three handlers below too).
        If Not IsNumeric(txtXOffset.Text) Then
            txtXOffset.Text = myShadowProperties.XOffset.ToString
            Exit Sub
        End If
        myShadowProperties.XOffset = CSng(txtXOffset.Text)

        'fire shadow x offset changed
        Dim newNodeEventArgs As New PropertiesControl.PropertyChangedEventArgs
        ' The host matches on this exact string. Pressing Enter and then leaving the editor raises
        ' this event twice with the same value.
        newNodeEventArgs.PropertyName = "ShadowOffsetX"
        newNodeEventArgs.PropertyValue = myShadowProperties.XOffset
        RaiseEvent NodePropertyChanged(sender, newNodeEventArgs)
    End Sub

    ''' <summary>
    ''' Fires after the y offset is changed
    ''' </summary>
    Private Sub txtYOffset_AfterExitEditMode(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYOffset.AfterExitEditMode
        'store the shadow y offset
        If Not IsNumeric(txtYOffset.Text) Then
            txtYOffset.Text = myShadowProperties.YOffset.ToString
            Exit Sub
        End If
        myShadowProperties.YOffset = CSng(txtYOffset.Text)

        'fire shadow y offset changed
        Dim newNodeEventArgs As New PropertiesControl.PropertyChangedEventArgs
        newNodeEventArgs.PropertyName = "ShadowOffsetY"
        newNodeEventArgs.PropertyValue = myShadowProperties.YOffset
        RaiseEvent NodePropertyChanged(sender, newNodeEventArgs)

    End Sub

    ''' <summary>
    ''' Fires after a key is pressed to enter the x offset
    ''' </summary>
    Private Sub txtXOffset_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtXOffset.KeyPress
        'make sure the user pressed enter
        If e.KeyChar = Chr(13) Then
            'store the shadow x offset
            If Not IsNumeric(txtXOffset.Text) Then
                txtXOffset.Text = myShadowProperties.XOffset.ToString
                Exit Sub
            End If
            myShadowProperties.XOffset = CSng(txtXOffset.Text)

            'fire shadow x offset changed
            Dim newNodeEventArgs As New PropertiesControl.PropertyChangedEventArgs
            newNodeEventArgs.PropertyName = "ShadowOffsetX"
            newNodeEventArgs.PropertyValue = myShadowProperties.XOffset
            RaiseEvent NodePropertyChanged(sender, newNodeEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Fires after a key is pressed to enter the y offset
    ''' </summary>
    Private Sub txtYOffset_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtYOffset.KeyPress
        'make sure the user pressed enter
        If e.KeyChar = Chr(13) Then
            'store the shadow y offset
            If Not IsNumeric(txtYOffset.Text) Then
                txtYOffset.Text = myShadowProperties.YOffset.ToString
                Exit Sub
            End If
            myShadowProperties.YOffset = CSng(txtYOffset.Text)

            'fire shadow y offset changed
            Dim newNodeEventArgs As New PropertiesControl.PropertyChangedEventArgs
            newNodeEventArgs.PropertyName = "ShadowOffsetY"
            newNodeEventArgs.PropertyValue = myShadowProperties.YOffset
            RaiseEvent NodePropertyChanged(sender, newNodeEventArgs)
        End If
    End Sub
End Class
