''' <summary>
''' Provides a user control for editing text formatting (bold, italic, underline, alignment, font
''' family, size, colour and the text itself) and keeps one shared TextPropertiesClass instance in
''' step with its child editors. Callers push values in through the PropertyX setters, which write
''' the shared state and update the matching editor. Where a setter detaches the editor's change
''' handler during the write, the programmatic change raises no events. User edits in the editors
''' update the shared state and raise NodePropertyChanged with one property name and value. The nine
''' alignment buttons instead raise TextPropertyChanged, carrying the shared state object itself.
''' </summary>
Public Class TextPropertiesControl

	''' <summary>
	''' Raised only by the nine alignment button clicks, and the args hold the control's own
	''' myTextProperties reference, so a handler reads every current value and sees later changes to
	''' that same object.
	''' </summary>
	Public Event TextPropertyChanged(ByVal sender As Object, ByVal e As TextPropertyChangedEventArgs)
	''' <summary>
	''' Raised for single-property edits; the names used are "FontStyle", "FontSize", "FontFamily",
	''' "FillColor" and "Text", and listeners must match these strings exactly.
	''' </summary>
	Public Event NodePropertyChanged(ByVal sender As Object, ByVal e As PropertiesControl.PropertyChangedEventArgs)

    Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Property Methods "

    ''' <summary>
    ''' Plain holder with no validation. Fresh instances default to False flags, TopLeft alignment,
    ''' Nothing strings, size 0 and an empty Color.
    ''' </summary>
    Public Class TextPropertiesClass
        Private _bold As Boolean
        Public Property Bold() As Boolean
            Get
                Return _bold
            End Get

            Set(ByVal Value As Boolean)
                _bold = Value
            End Set
        End Property

        Private _italic As Boolean
        Public Property Italic() As Boolean
            Get
                Return _italic
            End Get

            Set(ByVal Value As Boolean)
                _italic = Value
            End Set
        End Property

        Private _underline As Boolean
        Public Property Underline() As Boolean
            Get
                Return _underline
            End Get

            Set(ByVal Value As Boolean)
                _underline = Value
            End Set
        End Property

        Private _textAlign As TextAlignValue
        Public Property TextAlign() As TextAlignValue
            Get
                Return _textAlign
            End Get

            Set(ByVal Value As TextAlignValue)
                _textAlign = Value
            End Set
        End Property

        Private _fontFamily As String
        Public Property FontFamily() As String
            Get
                Return _fontFamily
            End Get

            Set(ByVal Value As String)
                _fontFamily = Value
            End Set
        End Property

        Private _fontSize As Single
        Public Property FontSize() As Single
            Get
                Return _fontSize
            End Get

            Set(ByVal Value As Single)
                _fontSize = Value
            End Set
        End Property

        Private _fontColor As Color
        Public Property FontColor() As Color
            Get
                Return _fontColor
            End Get

            Set(ByVal Value As Color)
                _fontColor = Value
            End Set
        End Property

        Private _text As String
        Public Property Text() As String
            Get
                Return _text
            End Get

            Set(ByVal Value As String)
                _text = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Declared as a 3x3 grid, row by row from the top, so TopLeft is the zero value and is what a
    ''' new TextPropertiesClass starts with.
    ''' </summary>
    Public Enum TextAlignValue
        TopLeft
        TopCenter
        TopRight
        MiddleLeft
        MiddleCenter
        MiddleRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum

#End Region

#Region " Custom Events "

    ''' <summary>
    ''' The single state object that both the public setters and the editor handlers mutate; it is
    ''' handed out by reference in TextPropertyChangedEventArgs rather than copied.
    ''' </summary>
    Private myTextProperties As New TextPropertiesClass

    ''' <summary>
    ''' Wraps whatever reference it is given; the alignment handlers pass the live myTextProperties
    ''' object, not a snapshot.
    ''' </summary>
    Public Class TextPropertyChangedEventArgs
        Inherits System.EventArgs

        Public Sub New(ByVal newTextProperties As TextPropertiesClass)
            Me.TextProperties = newTextProperties
        End Sub

        Private _textProperties As TextPropertiesClass
        Public Property TextProperties() As TextPropertiesClass
            Get
                Return _textProperties
            End Get

            Set(ByVal Value As TextPropertiesClass)
                _textProperties = Value
            End Set
        End Property
    End Class

#End Region

#Region " Property Get/Sets "

    ''' <summary>
    ''' Stores the value, then sets the checkbox with its handler detached, so
    ''' chkBold_CheckedChanged does not run and no NodePropertyChanged is raised for an externally
    ''' supplied value. Reattaching afterwards restores reporting of user clicks. The same pattern
    ''' is used for italic, underline, font name and colour.
    ''' </summary>
    Public Property PropertyBold() As Boolean
        Get
            Return myTextProperties.Bold
        End Get

        Set(ByVal Value As Boolean)
            myTextProperties.Bold = Value
            RemoveHandler chkBold.CheckedChanged, AddressOf Me.chkBold_CheckedChanged
            chkBold.Checked = Value
            AddHandler chkBold.CheckedChanged, AddressOf Me.chkBold_CheckedChanged
        End Set
    End Property

    Public Property PropertyItalic() As Boolean
        Get
            Return myTextProperties.Italic
        End Get

        Set(ByVal Value As Boolean)
            myTextProperties.Italic = Value
            RemoveHandler chkItalic.CheckedChanged, AddressOf Me.chkItalic_CheckedChanged
            chkItalic.Checked = Value
            AddHandler chkItalic.CheckedChanged, AddressOf Me.chkItalic_CheckedChanged
        End Set
    End Property

    Public Property PropertyUnderline() As Boolean
        Get
            Return myTextProperties.Underline
        End Get

        Set(ByVal Value As Boolean)
            myTextProperties.Underline = Value
            RemoveHandler chkUnderline.CheckedChanged, AddressOf Me.chkUnderline_CheckedChanged
            chkUnderline.Checked = Value
            AddHandler chkUnderline.CheckedChanged, AddressOf Me.chkUnderline_CheckedChanged
        End Set
    End Property

    ''' <summary>
    ''' Only the button images are refreshed; no event is raised here, because the buttons report
    ''' alignment only from their Click handlers.
    ''' </summary>
    Public Property PropertyTextAlign() As TextAlignValue
        Get
            Return myTextProperties.TextAlign
        End Get

        Set(ByVal Value As TextAlignValue)
            myTextProperties.TextAlign = Value
            SetAlignButtonImage(Value)
        End Set
    End Property

    Public Property PropertyFontFamily() As String
        Get
            Return myTextProperties.FontFamily
        End Get

        Set(ByVal Value As String)
            myTextProperties.FontFamily = Value
            RemoveHandler fneFontName.ValueChanged, AddressOf Me.fneFontName_ValueChanged
            fneFontName.FontName = Value
            AddHandler fneFontName.ValueChanged, AddressOf Me.fneFontName_ValueChanged
        End Set
    End Property

    ''' <summary>
    ''' The box shows the Single's ToString with no handler detached; its handlers fire only on
    ''' leaving edit mode or Enter. A fractional size set here is therefore rounded to a whole
    ''' number if the user later commits the box unchanged.
    ''' </summary>
    Public Property PropertyFontSize() As Single
        Get
            Return myTextProperties.FontSize
        End Get

        Set(ByVal Value As Single)
            myTextProperties.FontSize = Value
            txtFontSize.Text = Value.ToString
        End Set
    End Property

    Public Property PropertyFontColor() As Color
        Get
            Return myTextProperties.FontColor
        End Get

        Set(ByVal Value As Color)
            myTextProperties.FontColor = Value
            RemoveHandler cpkColor.ColorChanged, AddressOf Me.cpkColor_ColorChanged
            cpkColor.Color = Value
            AddHandler cpkColor.ColorChanged, AddressOf Me.cpkColor_ColorChanged
        End Set
    End Property

    ''' <summary>
    ''' No handler is detached here because the txtText handlers react only to leaving edit mode or
    ''' pressing Enter.
    ''' </summary>
    Public Property PropertyText() As String
        Get
            Return myTextProperties.Text
        End Get

        Set(ByVal Value As String)
            myTextProperties.Text = Value
            txtText.Text = Value
        End Set
    End Property

#End Region

#Region " Helper Methods "

    ''' <summary>
    ''' Clears all nine buttons to -1 first, so at most one, the button matching alignValue, ends up
    ''' with image 0. A value outside the enum leaves all nine cleared.
    ''' </summary>
    Private Sub SetAlignButtonImage(ByVal alignValue As TextAlignValue)
        'Render all the buttons off
        cmdTopLeft.Appearance.Image = -1
        cmdTopCenter.Appearance.Image = -1
        cmdTopRight.Appearance.Image = -1
        cmdMiddleLeft.Appearance.Image = -1
        cmdMiddleCenter.Appearance.Image = -1
        cmdMiddleRight.Appearance.Image = -1
        cmdBottomLeft.Appearance.Image = -1
        cmdBottomCenter.Appearance.Image = -1
        cmdBottomRight.Appearance.Image = -1

        'Render just one on
        Select Case alignValue
            Case TextAlignValue.TopLeft
                cmdTopLeft.Appearance.Image = 0
            Case TextAlignValue.TopCenter
                cmdTopCenter.Appearance.Image = 0
            Case TextAlignValue.TopRight
                cmdTopRight.Appearance.Image = 0
            Case TextAlignValue.MiddleLeft
                cmdMiddleLeft.Appearance.Image = 0
            Case TextAlignValue.MiddleCenter
                cmdMiddleCenter.Appearance.Image = 0
            Case TextAlignValue.MiddleRight
                cmdMiddleRight.Appearance.Image = 0
            Case TextAlignValue.BottomLeft
                cmdBottomLeft.Appearance.Image = 0
            Case TextAlignValue.BottomCenter
                cmdBottomCenter.Appearance.Image = 0
            Case TextAlignValue.BottomRight
                cmdBottomRight.Appearance.Image = 0
        End Select

    End Sub

    ''' <summary>
    ''' Horizontal alignment picks the column (Near = Left, Center, Far = Right) and vertical picks
    ''' the row (Near = Top, Center = Middle, Far = Bottom). For example, (Far, Near) gives
    ''' TopRight. Going through PropertyTextAlign updates the button images without raising any
    ''' event. A pair not matched leaves the alignment unchanged.
    ''' </summary>
    Public Sub SetPropertyTextAlign(ByVal horizontalAlignment As StringAlignment, ByVal verticalAlignment As StringAlignment)
        Select Case horizontalAlignment
            Case StringAlignment.Near
                Select Case verticalAlignment
                    Case StringAlignment.Near
                        PropertyTextAlign = TextAlignValue.TopLeft
                    Case StringAlignment.Center
                        PropertyTextAlign = TextAlignValue.MiddleLeft
                    Case StringAlignment.Far
                        PropertyTextAlign = TextAlignValue.BottomLeft
                End Select
            Case StringAlignment.Center
                Select Case verticalAlignment
                    Case StringAlignment.Near
                        PropertyTextAlign = TextAlignValue.TopCenter
                    Case StringAlignment.Center
                        PropertyTextAlign = TextAlignValue.MiddleCenter
                    Case StringAlignment.Far
                        PropertyTextAlign = TextAlignValue.BottomCenter
                End Select
            Case StringAlignment.Far
                Select Case verticalAlignment
                    Case StringAlignment.Near
                        PropertyTextAlign = TextAlignValue.TopRight
                    Case StringAlignment.Center
                        PropertyTextAlign = TextAlignValue.MiddleRight
                    Case StringAlignment.Far
                        PropertyTextAlign = TextAlignValue.BottomRight
                End Select
        End Select


    End Sub

    ''' <summary>
    ''' Builds the style from the three checkboxes rather than from myTextProperties. Starting from
    ''' zero (Regular), Bold and Underline checked gives Bold Or Underline, which is 1 Or 4 = 5.
    ''' </summary>
    Private Function GetFontStyleValue() As FontStyle
        Dim retVal As FontStyle = CType(0, FontStyle)

        ' The ORed flags become the result set
        If chkBold.Checked Then
            retVal = New System.Drawing.FontStyle()
            retVal = retVal Or FontStyle.Bold
        End If

        If chkItalic.Checked Then
            retVal = retVal Or FontStyle.Italic
        End If

        If chkUnderline.Checked Then
            retVal = retVal Or FontStyle.Underline
        End If

        Return retVal
    End Function

#End Region

#Region " Control Change Events "

    ''' <summary>
    ''' Only Bold is stored, but the reported value combines all three checkboxes, so the listener
    ''' always receives the full FontStyle rather than the single toggled flag. The sender passed on
    ''' is the checkbox that raised the event.
    ''' </summary>
    Private Sub chkBold_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBold.CheckedChanged
        myTextProperties.Bold = chkBold.Checked

        'Raise the Node Property Changed event here.
        Dim nodeChangedArgs As New PropertiesControl.PropertyChangedEventArgs()
        nodeChangedArgs.PropertyName = "FontStyle"
        nodeChangedArgs.PropertyValue = GetFontStyleValue()
        RaiseEvent NodePropertyChanged(sender, nodeChangedArgs)
    End Sub

    ''' <summary>
    ''' Same as the bold handler: stores Italic and reports the combined FontStyle of all three
    ''' checkboxes.
    ''' </summary>
    Private Sub chkItalic_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItalic.CheckedChanged
        myTextProperties.Italic = chkItalic.Checked
        Dim nodeChangedArgs As New PropertiesControl.PropertyChangedEventArgs()
        nodeChangedArgs.PropertyName = "FontStyle"
        nodeChangedArgs.PropertyValue = GetFontStyleValue()
        RaiseEvent NodePropertyChanged(sender, nodeChangedArgs)
    End Sub

    ''' <summary>
    ''' Same as the bold handler: stores Underline and reports the combined FontStyle of all three
    ''' checkboxes.
    ''' </summary>
    Private Sub chkUnderline_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUnderline.CheckedChanged
        myTextProperties.Underline = chkUnderline.Checked
        Dim nodeChangedArgs As New PropertiesControl.PropertyChangedEventArgs()
        nodeChangedArgs.PropertyName = "FontStyle"
        nodeChangedArgs.PropertyValue = GetFontStyleValue()
        RaiseEvent NodePropertyChanged(sender, nodeChangedArgs)
    End Sub

    Private Sub txtFontSize_AfterExitEditMode(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFontSize.AfterExitEditMode
        ' Text that is not a number leaves the size as it was, and the box shows it again.
        ' CType from String to Integer rounds fractions to even, so "10.5" gives 10 and "11.5"
        ' gives 12. FontSize is a Single but only ever receives whole numbers from this box.
        If Not IsNumeric(txtFontSize.Text) Then
            txtFontSize.Text = myTextProperties.FontSize.ToString
            Exit Sub
        End If
        myTextProperties.FontSize = CType(txtFontSize.Text, Integer)

        ' The reported value is the stored Single after conversion, not the typed text.
        Dim nodeChangedArgs As New PropertiesControl.PropertyChangedEventArgs()
        nodeChangedArgs.PropertyName = "FontSize"
        nodeChangedArgs.PropertyValue = myTextProperties.FontSize
        RaiseEvent NodePropertyChanged(sender, nodeChangedArgs)
    End Sub

    ''' <summary>
    ''' Fires only for user changes, since PropertyFontFamily detaches this handler while it sets
    ''' the editor.
    ''' </summary>
    Private Sub fneFontName_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fneFontName.ValueChanged
        myTextProperties.FontFamily = fneFontName.FontName

        Dim nodeChangedArgs As New PropertiesControl.PropertyChangedEventArgs()
        nodeChangedArgs.PropertyName = "FontFamily"
        nodeChangedArgs.PropertyValue = myTextProperties.FontFamily
        RaiseEvent NodePropertyChanged(sender, nodeChangedArgs)
    End Sub


    ''' <summary>
    ''' Stores the colour as FontColor but reports it under the name "FillColor", which is what
    ''' listeners receive.
    ''' </summary>
    Private Sub cpkColor_ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cpkColor.ColorChanged
        myTextProperties.FontColor = cpkColor.Color
        Dim nodeChangedArgs As New PropertiesControl.PropertyChangedEventArgs()
        nodeChangedArgs.PropertyName = "FillColor"
        nodeChangedArgs.PropertyValue = myTextProperties.FontColor
        RaiseEvent NodePropertyChanged(sender, nodeChangedArgs)
    End Sub

    Private Sub txtFontSize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFontSize.KeyPress
        ' ChrW(Keys.Enter) is the carriage-return character (13); other keys are ignored.
        ' e.Handled is not set, so the box still receives the Enter key.
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Same check and conversion as on leaving edit mode. Enter and leaving the box are
            ' separate paths, and each one reports the size.
            If Not IsNumeric(txtFontSize.Text) Then
                txtFontSize.Text = myTextProperties.FontSize.ToString
                Exit Sub
            End If
            myTextProperties.FontSize = CType(txtFontSize.Text, Integer)
            Dim nodeChangedArgs As New PropertiesControl.PropertyChangedEventArgs()
            nodeChangedArgs.PropertyName = "FontSize"
            nodeChangedArgs.PropertyValue = myTextProperties.FontSize
            RaiseEvent NodePropertyChanged(sender, nodeChangedArgs)
        End If
    End Sub

    ''' <summary>
    ''' No check is made, so an empty box is stored and reported as empty text.
    ''' </summary>
    Private Sub txtText_AfterExitEditMode(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtText.AfterExitEditMode
        myTextProperties.Text = txtText.Text
        Dim nodeChangedArgs As New PropertiesControl.PropertyChangedEventArgs()
        nodeChangedArgs.PropertyName = "Text"
        nodeChangedArgs.PropertyValue = myTextProperties.Text
        RaiseEvent NodePropertyChanged(sender, nodeChangedArgs)
    End Sub

    ''' <summary>
    ''' Enter commits without leaving the box, so pressing Enter and then leaving reports the same
    ''' text twice.
    ''' </summary>
    Private Sub txtText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtText.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            myTextProperties.Text = txtText.Text
            Dim nodeChangedArgs As New PropertiesControl.PropertyChangedEventArgs()
            nodeChangedArgs.PropertyName = "Text"
            nodeChangedArgs.PropertyValue = myTextProperties.Text
            RaiseEvent NodePropertyChanged(sender, nodeChangedArgs)
        End If
    End Sub

    ''' <summary>
    ''' Order is state, then event, then images: handlers run while the previous button is still
    ''' highlighted, and they receive the live state object. The other eight buttons follow the same
    ''' pattern with their own value.
    ''' </summary>
    Private Sub cmdTopLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTopLeft.Click
        myTextProperties.TextAlign = TextAlignValue.TopLeft
        RaiseEvent TextPropertyChanged(sender, New TextPropertyChangedEventArgs(myTextProperties))
        SetAlignButtonImage(TextAlignValue.TopLeft)
    End Sub

    Private Sub cmdTopCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTopCenter.Click
        myTextProperties.TextAlign = TextAlignValue.TopCenter
        RaiseEvent TextPropertyChanged(sender, New TextPropertyChangedEventArgs(myTextProperties))
        SetAlignButtonImage(TextAlignValue.TopCenter)
    End Sub

    Private Sub cmdTopRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTopRight.Click
        myTextProperties.TextAlign = TextAlignValue.TopRight
        RaiseEvent TextPropertyChanged(sender, New TextPropertyChangedEventArgs(myTextProperties))
        SetAlignButtonImage(TextAlignValue.TopRight)
    End Sub

    Private Sub cmdMiddleLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMiddleLeft.Click
        myTextProperties.TextAlign = TextAlignValue.MiddleLeft
        RaiseEvent TextPropertyChanged(sender, New TextPropertyChangedEventArgs(myTextProperties))
        SetAlignButtonImage(TextAlignValue.MiddleLeft)
    End Sub

    Private Sub cmdMiddleCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMiddleCenter.Click
        myTextProperties.TextAlign = TextAlignValue.MiddleCenter
        RaiseEvent TextPropertyChanged(sender, New TextPropertyChangedEventArgs(myTextProperties))
        SetAlignButtonImage(TextAlignValue.MiddleCenter)
    End Sub

    Private Sub cmdMiddleRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMiddleRight.Click
        myTextProperties.TextAlign = TextAlignValue.MiddleRight
        RaiseEvent TextPropertyChanged(sender, New TextPropertyChangedEventArgs(myTextProperties))
        SetAlignButtonImage(TextAlignValue.MiddleRight)
    End Sub

    Private Sub cmdBottomLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBottomLeft.Click
        myTextProperties.TextAlign = TextAlignValue.BottomLeft
        RaiseEvent TextPropertyChanged(sender, New TextPropertyChangedEventArgs(myTextProperties))
        SetAlignButtonImage(TextAlignValue.BottomLeft)
    End Sub

    Private Sub cmdBottomCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBottomCenter.Click
        myTextProperties.TextAlign = TextAlignValue.BottomCenter
        RaiseEvent TextPropertyChanged(sender, New TextPropertyChangedEventArgs(myTextProperties))
        SetAlignButtonImage(TextAlignValue.BottomCenter)
    End Sub

    Private Sub cmdBottomRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBottomRight.Click
        myTextProperties.TextAlign = TextAlignValue.BottomRight
        RaiseEvent TextPropertyChanged(sender, New TextPropertyChangedEventArgs(myTextProperties))
        SetAlignButtonImage(TextAlignValue.BottomRight)
    End Sub

#End Region

    ''' <summary>
    ''' Fills the font name editor's list when the control loads, so the user has fonts to choose
    ''' from.
    ''' </summary>
    Private Sub TextPropertiesControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fneFontName.RefreshFontList()
    End Sub
End Class
