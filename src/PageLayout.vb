''' <summary>
''' Holds one sheet-of-cards layout: product identity, card size, margins, gaps between cards, how
''' many cards fit across and down, paper and orientation. PaperWidth and PaperHeight are read-only
''' and are filled only by the PaperType setter, in the unit that paper normally uses: millimetres
''' for A4, inches for Letter. SetLandscapeValues swaps each width-type value with its height-type
''' partner in place and flips LandscapeValuesSet, so callers can tell whether the stored values are
''' currently turned. ToString and CompleteDescription build display text from whatever values are
''' current.
''' </summary>
Public Class PageLayout

    Public Enum MeasurementUnitValue
        Inch = 1
        Millimeter = 2
    End Enum

    Public Enum PaperTypeValue
        Letter = 1
        A4 = 2
    End Enum

    Public Enum OrientationValue
        Portrait = 1
        Landscape = 2
    End Enum


    Private _manufacturerName As String
    Private _productSKU As String
    Private _description As String
    Private _printerType As String
    ''' <summary>
    ''' Stored on its own; nothing in this class ties it to PaperType or converts any measurement
    ''' when it changes.
    ''' </summary>
    Private _measurementUnit As MeasurementUnitValue
    Private _leftMargin As Single
    Private _topMargin As Single
    Private _cardWidth As Single
    Private _cardHeight As Single
    ''' <summary>
    ''' This is the blank gap between neighbouring cards, not the pitch; card size plus this gap
    ''' gives the distance from one card to the next.
    ''' </summary>
    Private _horizontalSpacing As Single
    Private _verticalSpacing As Single
    Private _paperHeight As Single
    Private _paperWidth As Single
    Private _paperType As PaperTypeValue
    Private _numberDown As Integer
    Private _numberAcross As Integer
    Private _orientation As OrientationValue
    ''' <summary>
    ''' False on a new instance and changed only by SetLandscapeValues.
    ''' </summary>
    Private _landscapeValuesSet As Boolean

    Public Property ManufacturerName() As String
        Get
            Return _manufacturerName
        End Get
        Set(ByVal Value As String)
            _manufacturerName = Value
        End Set
    End Property

    Public Property ProductSKU() As String
        Get
            Return _productSKU
        End Get
        Set(ByVal Value As String)
            _productSKU = Value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal Value As String)
            _description = Value
        End Set
    End Property

    Public Property PrinterType() As String
        Get
            Return _printerType
        End Get
        Set(ByVal Value As String)
            _printerType = Value
        End Set
    End Property

    Public Property MeasurementUnit() As MeasurementUnitValue
        Get
            Return _measurementUnit
        End Get
        Set(ByVal Value As MeasurementUnitValue)
            _measurementUnit = Value
        End Set
    End Property

    Public Property LeftMargin() As Single
        Get
            Return _leftMargin
        End Get
        Set(ByVal Value As Single)
            _leftMargin = Value
        End Set
    End Property

    Public Property TopMargin() As Single
        Get
            Return _topMargin
        End Get
        Set(ByVal Value As Single)
            _topMargin = Value
        End Set
    End Property

    Public Property CardWidth() As Single
        Get
            Return _cardWidth
        End Get
        Set(ByVal Value As Single)
            _cardWidth = Value
        End Set
    End Property

    Public Property CardHeight() As Single
        Get
            Return _cardHeight
        End Get
        Set(ByVal Value As Single)
            _cardHeight = Value
        End Set
    End Property

    Public Property HorizontalSpacing() As Single
        Get
            Return _horizontalSpacing
        End Get
        Set(ByVal Value As Single)
            _horizontalSpacing = Value
        End Set
    End Property

    Public Property VerticalSpacing() As Single
        Get
            Return _verticalSpacing
        End Get
        Set(ByVal Value As Single)
            _verticalSpacing = Value
        End Set
    End Property

    ''' <summary>
    ''' Zero until PaperType has been assigned at least once.
    ''' </summary>
    Public ReadOnly Property PaperHeight() As Single
        Get
            Return _paperHeight
        End Get
    End Property

    Public ReadOnly Property PaperWidth() As Single
        Get
            Return _paperWidth
        End Get
    End Property

    Public Property PaperType() As PaperTypeValue
        Get
            Return _paperType
        End Get
        Set(ByVal Value As PaperTypeValue)
            _paperType = Value

            ' A4 gives 210 x 297 and Letter gives 8.5 x 11, so the numbers are millimetres or
            ' inches depending on the paper. Any other value keeps the previous width and height.
            Select Case Value
                Case PaperTypeValue.A4
                    _paperWidth = 210.0
                    _paperHeight = 297.0
                Case PaperTypeValue.Letter
                    _paperWidth = 8.5
                    _paperHeight = 11.0
            End Select
        End Set
    End Property

    Public Property NumberDown() As Integer
        Get
            Return _numberDown
        End Get
        Set(ByVal Value As Integer)
            _numberDown = Value
        End Set
    End Property

    Public Property NumberAcross() As Integer
        Get
            Return _numberAcross
        End Get
        Set(ByVal Value As Integer)
            _numberAcross = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting this does not turn any card values; only SetLandscapeValues does that.
    ''' </summary>
    Public Property Orientation() As OrientationValue
        Get
            Return _orientation
        End Get
        Set(ByVal Value As OrientationValue)
            _orientation = Value
        End Set
    End Property

    ''' <summary>
    ''' True while the values are turned: SetLandscapeValues called an odd number of times.
    ''' </summary>
    Public ReadOnly Property LandscapeValuesSet() As Boolean
        Get
            Return _landscapeValuesSet
        End Get
    End Property

    Public Overrides Function ToString() As String
        ' Only the manufacturer and SKU are separated by a space; SKU and Description are joined
        ' with nothing between them.
        Return ManufacturerName & " " & ProductSKU & Description
    End Function

    Public Function CompleteDescription() As String
        Dim returnValue As String

        ' The unit word follows PaperType, not MeasurementUnit: A4 always prints "mm" and Letter
        ' always prints "inches".
        Select Case PaperType
            Case PaperTypeValue.A4
                returnValue = _
                    CardWidth.ToString & " x " & CardHeight.ToString & " mm"
            Case PaperTypeValue.Letter
                returnValue = _
                    CardWidth.ToString & " x " & CardHeight.ToString & " inches"
        End Select

        ' Example: A4 paper with 85 x 55 cards, 2 across and 5 down, and description "Matte" gives
        ' "85 x 55 mm/10 cards/Matte".
        returnValue = returnValue & "/" & (NumberAcross * NumberDown).ToString & " cards"

        returnValue = returnValue & "/" & Me.Description

        Return returnValue
    End Function

    ''' <summary>
    ''' Swaps each width value with its height value: card size, margins, spacing and the cards across
    ''' and down. A 3.5 x 2 card becomes 2 x 3.5, and calling this twice restores the layout.
    ''' Orientation, PaperWidth and PaperHeight are left unchanged.
    ''' </summary>
    Public Sub SetLandscapeValues()
        Dim temp As Single

        temp = CardWidth
        CardWidth = CardHeight
        CardHeight = temp

        temp = TopMargin
        TopMargin = LeftMargin
        LeftMargin = temp

        temp = HorizontalSpacing
        HorizontalSpacing = VerticalSpacing
        VerticalSpacing = temp

        ' The integer counts pass through the Single temp and come back unchanged, because small
        ' whole numbers are exact as Single.
        temp = NumberAcross
        NumberAcross = NumberDown
        NumberDown = temp

        ' The flag is toggled rather than set to True, so a second call, which restores the
        ' values, also reports them as not turned.
        _landscapeValuesSet = Not _landscapeValuesSet

    End Sub

End Class
