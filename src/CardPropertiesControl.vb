''' <summary>
''' A user control that keeps a card's product code, description and background image in one
''' CardPropertiesClass instance, shows them in labels and a picture box, and reports changes
''' through two events. Choosing or clearing a background swaps the preview image, updates the
''' shared properties, raises CardPropertyChanged and only then disposes the image that was shown
''' before. Choosing a page layout opens a dialog fed with PredefinedPageLayouts and raises
''' PageLayoutChanged with the dialog's selection. Every CardPropertyChanged event carries the same
''' myCardProperties object, so a handler that keeps it will see later edits.
''' </summary>
Public Class CardPropertiesControl

    ''' <summary>
    ''' Carries the layout picked in the page layout dialog to PageLayoutChanged handlers.
    ''' </summary>
    Public Class PageLayoutChangedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal newPageLayout As PageLayout)
            Me.NewPageLayout = newPageLayout
        End Sub

        Private _newPageLayout As PageLayout
        Public Property NewPageLayout() As PageLayout
            Get
                Return _newPageLayout
            End Get
            Set(ByVal Value As PageLayout)
                _newPageLayout = Value
            End Set
        End Property

    End Class

    Public Class CardPropertyChangedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal newCardProperties As CardPropertiesClass)

            Me.CardProperties = newCardProperties
        End Sub


        Private _cardProperties As CardPropertiesClass
        Public Property CardProperties() As CardPropertiesClass
            Get
                Return _cardProperties
            End Get
            Set(ByVal Value As CardPropertiesClass)
                _cardProperties = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Plain holder for the card values; the control keeps one instance and updates it in place
    ''' rather than replacing it.
    ''' </summary>
    Public Class CardPropertiesClass

        Private _backgroundImage As Image
        Public Property BackgroundImage() As Image
            Get
                Return _backgroundImage
            End Get
            Set(ByVal Value As Image)
                _backgroundImage = Value
            End Set
        End Property

        Private _productCode As String
        Public Property ProductCode() As String
            Get
                Return _productCode
            End Get
            Set(ByVal Value As String)
                _productCode = Value
            End Set
        End Property

        Private _productDescription As String
        Public Property ProductDescription() As String
            Get
                Return _productDescription
            End Get
            Set(ByVal Value As String)
                _productDescription = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Single shared instance that is passed to every CardPropertyChanged handler.
    ''' </summary>
    Private myCardProperties As New CardPropertiesClass

    Private _predefinedPageLayouts As PredefinedPageLayouts
    Public Property PredefinedPageLayouts() As PredefinedPageLayouts
        Get
            Return _predefinedPageLayouts
        End Get
        Set(ByVal Value As PredefinedPageLayouts)
            _predefinedPageLayouts = Value
        End Set
    End Property


    ''' <summary>
    ''' Setting this updates both the stored value and the visible label, so the two stay in step.
    ''' </summary>
    Public Property PropertyProductCode() As String
        Get
            Return myCardProperties.ProductCode
        End Get
        Set(ByVal Value As String)
            myCardProperties.ProductCode = Value
            lblProductCode.Text = Value
        End Set
    End Property

    Public Property PropertyProductDescription() As String
        Get
            Return myCardProperties.ProductDescription
        End Get
        Set(ByVal Value As String)
            myCardProperties.ProductDescription = Value
            lblDescription.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Changes only the preview, not myCardProperties.BackgroundImage. The image passed in is
    ''' disposed the next time a background is set or cleared, so callers should not depend on it
    ''' staying usable afterwards.
    ''' </summary>
    Public Sub SetCardBackgroundPreview(ByVal imageToUse As Image)
        pbxCardBackground.Image = imageToUse
    End Sub

    Public Event CardPropertyChanged(ByVal sender As Object, ByVal e As CardPropertyChangedEventArgs)
    Private Sub cmdSetCardBackground_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetCardBackground.Click
        Dim myDialog As New BackgroundChooserDialog
        If myDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' An OK result with an empty file name closes the dialog without changing the preview
            ' or raising an event.
            If myDialog.SelectedFile = "" Then
                myDialog.Dispose()
                Exit Sub
            End If

            Try
                ' The picture shown before is let go once the new one has reached the card; it
                ' may be the card's own background, which the card lets go of too.
                Dim previousImage As Image = pbxCardBackground.Image
                pbxCardBackground.Image = Image.FromFile(myDialog.SelectedFile)
                ' The card properties and the picture box hold the same Image object, so disposing
                ' one disposes the other's image too.
                myCardProperties.BackgroundImage = pbxCardBackground.Image
                RaiseEvent CardPropertyChanged(sender, New CardPropertyChangedEventArgs(myCardProperties))
                If Not previousImage Is Nothing Then previousImage.Dispose()
            Catch ex As Exception
                ' If the file cannot be loaded, the preview, the properties and the previous image
                ' stay as they were, and no event is raised.
                MessageBox.Show("This file is not a valid picture file. Please check the file you selected and try again.", "Invalid picture file.")
            End Try
        End If
        myDialog.Dispose()
    End Sub

    Private Sub cmdClearCardBackground_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearCardBackground.Click
        Dim previousImage As Image = pbxCardBackground.Image
        ' The preview shows a placeholder image from the application folder, while the properties
        ' hold Nothing, so handlers see that no background is set.
        pbxCardBackground.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "NotSelected.Png"))
        myCardProperties.BackgroundImage = Nothing
        RaiseEvent CardPropertyChanged(sender, New CardPropertyChangedEventArgs(myCardProperties))
        If Not previousImage Is Nothing Then previousImage.Dispose()
    End Sub

    Public Event PageLayoutChanged(ByVal sender As Object, ByVal e As PageLayoutChangedEventArgs)

    Private Sub cmdSetPageLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetPageLayout.Click
        Dim myDialog As New ChangePageLayoutDialog
        myDialog.StartPosition = FormStartPosition.CenterScreen

        ' Hands this control's layout list to the dialog; if the property was never set, the
        ' dialog receives Nothing.
        myDialog.PredefinedPageLayouts = Me.PredefinedPageLayouts
        ' Only Cancel stops here; any other dialog result raises the event with the dialog's
        ' SelectedPageLayout.
        If myDialog.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            myDialog.Dispose()
            Exit Sub
        End If

        RaiseEvent PageLayoutChanged(sender, New PageLayoutChangedEventArgs(myDialog.SelectedPageLayout))
        myDialog.Dispose()

    End Sub

    ''' <summary>
    ''' Reuses the button handler, so the dialog and event work the same way, except that the
    ''' event's sender is this control instead of the button.
    ''' </summary>
    Public Sub ChangePageLayout()
        cmdSetPageLayout_Click(Me, New EventArgs)

    End Sub

End Class
