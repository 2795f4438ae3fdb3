' Reads every card-sheet layout from the BusinessCardLayouts.mdb Access database in the
' application's startup folder into one PageLayout array and answers lookups against that array.
' Load, or an assignment through the PredefinedPageLayouts property, must come first, because
' every lookup and Count walk that array. Load reads three tables in a fixed order: inch layouts,
' then metric, then custom. Custom rows are all filed under the manufacturer name "Custom", which
' CustomLayoutNames and GetCustomPageLayout filter on. GetCardStocksForManufacturer builds "SKU -
' Description" strings that GetPageLayout later cuts back to a SKU, and AddCustomLayout replaces
' or appends entries in the same array.
Imports System.Data.OleDb

Public Class PredefinedPageLayouts

    ''' <summary>
    ''' Holds the inch, metric and custom layouts in load order; it grows one slot at a time with
    ''' ReDim Preserve.
    ''' </summary>
    Private _predefinedPageLayouts() As PageLayout
    ''' <summary>
    ''' A fixed list set by the constructor; it does not depend on which manufacturers the database
    ''' holds.
    ''' </summary>
    Private _manufacturerNames() As String

#Region "Constructor"
    Public Sub New()
        MyBase.New()

        ' An upper bound of 12 gives 13 slots, indexes 0 to 12, one for each name below.
        ReDim _manufacturerNames(12)

        _manufacturerNames(0) = "Apli"
        _manufacturerNames(1) = "Avery"
        _manufacturerNames(2) = "Canson"
        _manufacturerNames(3) = "Data Becker"
        _manufacturerNames(4) = "Decadry"
        _manufacturerNames(5) = "Formtec"
        _manufacturerNames(6) = "Herlitz"
        _manufacturerNames(7) = "Herma"
        _manufacturerNames(8) = "IdeaArt"
        _manufacturerNames(9) = "Maaco"
        _manufacturerNames(10) = "MicroApplication"
        _manufacturerNames(11) = "PaperDirect"
        _manufacturerNames(12) = "Sigel"

    End Sub
#End Region

#Region "Properties"
    Public ReadOnly Property Count() As Integer
        Get
            ' Number of slots in the layout array, including any layouts added by AddCustomLayout.
            Return Me._predefinedPageLayouts.GetLength(0)
        End Get
    End Property

    Public Property PredefinedPageLayouts() As PageLayout()
        Get
            Return _predefinedPageLayouts
        End Get
        Set(ByVal Value() As PageLayout)
            _predefinedPageLayouts = Value
        End Set
    End Property

    Public ReadOnly Property ManufacturerNames() As String()
        Get
            Return _manufacturerNames
        End Get
    End Property

    Public ReadOnly Property CustomLayoutNames() As String()
        Get
            Dim arrayNames() As String
            Dim index, index2 As Integer

            index2 = 0

            ' Collects the SKU of each "Custom" layout in array order. The result is Nothing
            ' rather than an empty array when none exist.
            For index = 0 To _predefinedPageLayouts.GetUpperBound(0)
                If PredefinedPageLayouts(index).ManufacturerName = "Custom" Then
                    ReDim Preserve arrayNames(index2)
                    arrayNames(index2) = PredefinedPageLayouts(index).ProductSKU
                    index2 = index2 + 1
                End If
            Next

            If Not arrayNames Is Nothing Then
                ' Assigning to the property name sets the value that the getter returns.
                CustomLayoutNames = arrayNames
            Else
                CustomLayoutNames = Nothing
            End If
        End Get
    End Property
#End Region

#Region "GetCardStocksForManufacturer"
    Public Function GetCardStocksForManufacturer(ByVal manufacturerName As _
        String) As String()

        Dim index, index2 As Integer
        Dim cardStocks() As String

        index2 = 0

        ' Each matching layout becomes "SKU - Description", for example "A1 - Matte", which is the
        ' form GetPageLayout parses. If no layout matches, cardStocks is never dimensioned and the
        ' function returns Nothing.
        For index = 0 To Me.PredefinedPageLayouts.GetUpperBound(0)

            If PredefinedPageLayouts(index).ManufacturerName = _
                manufacturerName Then
                ReDim Preserve cardStocks(index2)
                cardStocks(index2) = PredefinedPageLayouts(index).ProductSKU & _
                    " - " & PredefinedPageLayouts(index).Description
                index2 = index2 + 1
            End If

        Next

        Return cardStocks

    End Function
#End Region

#Region "GetPageLayout"
    Public Function GetPageLayout(ByVal manufacturerName As String, _
        ByVal cardStockSKUAndDescription As String) As PageLayout

        Dim index As Integer
        Dim tempCardStockSKU As String

        ' if the empty card stock string was passed...
        If cardStockSKUAndDescription = "" Then
            Return Nothing
        End If

        ' if the card stock string that was passed in is not formatted properly
        If cardStockSKUAndDescription.IndexOf(" -", 0) < 0 Then
            Return Nothing
        End If


        ' Keeps the text before the first " -", so "A1 - Matte" gives the SKU "A1".
        tempCardStockSKU = cardStockSKUAndDescription.Substring(0, _
            cardStockSKUAndDescription.IndexOf(" -", 0))

        ' The first layout whose manufacturer and SKU both match exactly wins. If none matches,
        ' the loop ends without a Return and the function yields Nothing.
        For index = 0 To PredefinedPageLayouts.GetUpperBound(0)
            If PredefinedPageLayouts(index).ManufacturerName = manufacturerName _
                And PredefinedPageLayouts(index).ProductSKU = _
                tempCardStockSKU Then

                Return PredefinedPageLayouts(index)
            End If
        Next
    End Function
#End Region

#Region "GetPageLayoutByManufacturerNameAndSKU"
    Public Function GetPageLayoutByManufacturerNameAndSKU( _
        ByVal manufacturerName As String, ByVal cardStockSKU As String) As PageLayout

        Dim index As Integer

        ' Runs the same search as GetPageLayout but takes a bare SKU; it yields Nothing when
        ' nothing matches.
        For index = 0 To PredefinedPageLayouts.GetUpperBound(0)
            If PredefinedPageLayouts(index).ManufacturerName = manufacturerName _
                And PredefinedPageLayouts(index).ProductSKU = _
                cardStockSKU Then

                Return PredefinedPageLayouts(index)
            End If
        Next

    End Function
#End Region

#Region "GetCustomPageLayout"
    Public Function GetCustomPageLayout(ByVal customPageLayoutName As String) _
        As PageLayout

        Dim index As Integer

        For index = 0 To PredefinedPageLayouts.GetUpperBound(0)
            ' Unlike the other lookups, the SKU comparison ignores case and surrounding spaces, so
            ' "  Mine " finds a layout stored as "mine".
            If PredefinedPageLayouts(index).ManufacturerName = "Custom" And _
                PredefinedPageLayouts(index).ProductSKU.Trim.ToLower = _
                customPageLayoutName.Trim.ToLower Then

                Return PredefinedPageLayouts(index)
            End If
        Next

        Return Nothing

    End Function
#End Region

#Region "LoadPredefinedLayouts"
    Public Sub Load()
        Dim dbConnection As OleDbConnection
        Dim dbCommand As OleDbCommand
        Dim dbReader As OleDbDataReader
        Dim tempPageLayout As PageLayout
        Dim vertical, horizontal As Single
        Dim index As Integer
        Dim paperType As String
        Dim measurementUnit As String
        Dim orientationString As String

        dbConnection = New OleDbConnection( _
                     "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + _
                     Application.StartupPath + "\BusinessCardLayouts.mdb;" + _
                     "Jet OLEDB:Database Password=<database-password>;")

        ' Open throws if the database file cannot be found or opened, and it does so before any
        ' layout is read.
        dbConnection.Open()

        '-----create direct order layouts-----
        dbCommand = New OleDbCommand("SELECT * FROM pageLayoutsUS " + _
            "ORDER BY manufacturerName ASC, productSKU ASC;", dbConnection)

        ' Sorting by manufacturer and then SKU keeps each manufacturer's layouts together, so
        ' GetCardStocksForManufacturer lists them in SKU order.
        dbReader = dbCommand.ExecuteReader()

        'exit if there is no rows
        If dbReader.HasRows = False Then
            ' Returning here also skips the metric and custom tables, so the array stays as it was
            ' before Load ran.
            dbReader.Close()
            dbConnection.Close()
            Exit Sub
        End If

        ' index is never reset between the three loops, so each table's rows are appended after
        ' the previous table's rows.
        Do While dbReader.Read()
            tempPageLayout = New PageLayout()

            'increase the size of the array by 1
            ReDim Preserve _
                PredefinedPageLayouts(index)

            'add the layout to the array
            With tempPageLayout
                .ManufacturerName = dbReader("manufacturerName")
                .ProductSKU = dbReader("productSKU")
                .Description = dbReader("description")
                ' Every row from this table is marked Inch, whatever its paperType column says.
                .MeasurementUnit = PageLayout.MeasurementUnitValue.Inch

                paperType = dbReader("paperType")

                ' Any paperType other than "Letter" or "A4" leaves PaperType at 0, and PaperWidth
                ' and PaperHeight at zero.
                If paperType = "Letter" Then
                    .PaperType = PageLayout.PaperTypeValue.Letter
                ElseIf paperType = "A4" Then
                    .PaperType = PageLayout.PaperTypeValue.A4
                End If

                ' A null printerType is stored as an empty string.
                If IsDBNull(dbReader("printerType")) = True Then
                    .PrinterType = ""
                Else
                    .PrinterType = dbReader("printerType")
                End If

                .NumberAcross = dbReader("numberAcross")
                .NumberDown = dbReader("numberDown")
                .CardWidth = dbReader("cardWidth")
                .CardHeight = dbReader("cardHeight")
                .TopMargin = dbReader("topMargin")
                .LeftMargin = dbReader("leftMargin")
                ' The table stores pitch, and pitch minus card size is kept as the gap. For
                ' example, a horizontalPitch of 3.75 with a cardWidth of 3.5 gives a
                ' HorizontalSpacing of 0.25.
                horizontal = dbReader("horizontalPitch")
                vertical = dbReader("verticalPitch")
                ' This works only because CardWidth and CardHeight are assigned above, before the
                ' spacing is derived from them.
                .HorizontalSpacing = horizontal - .CardWidth
                .VerticalSpacing = vertical - .CardHeight

                orientationString = dbReader("orientation")

                ' Any other orientation text leaves Orientation at 0.
                If orientationString = "Portrait" Then
                    .Orientation = PageLayout.OrientationValue.Portrait
                ElseIf orientationString = "Landscape" Then
                    .Orientation = PageLayout.OrientationValue.Landscape
                End If

            End With

            ' The fully filled layout goes into the slot the ReDim just added.
            Me.PredefinedPageLayouts(index) = tempPageLayout

            index = index + 1
        Loop

        dbReader.Close()

        '-----create metric layouts-----
        dbCommand = New OleDbCommand("SELECT * FROM pageLayoutsMetric " + _
            "ORDER BY manufacturerName ASC, productSKU ASC;", dbConnection)

        dbReader = dbCommand.ExecuteReader()

        'exit if there is no rows
        If dbReader.HasRows = False Then
            dbReader.Close()
            dbConnection.Close()
            Exit Sub
        End If

        Do While dbReader.Read()
            tempPageLayout = New PageLayout()

            'increase the size of the array by 1
            ReDim Preserve _
                PredefinedPageLayouts(index)

            'add the layout to the array
            With tempPageLayout
                .ManufacturerName = dbReader("manufacturerName")
                .ProductSKU = dbReader("productSKU")
                .Description = dbReader("description")
                ' Every row from this table is marked Millimeter, whatever its paperType column
                ' says.
                .MeasurementUnit = PageLayout.MeasurementUnitValue.Millimeter

                paperType = dbReader("paperType")

                If paperType = "Letter" Then
                    .PaperType = PageLayout.PaperTypeValue.Letter
                ElseIf paperType = "A4" Then
                    .PaperType = PageLayout.PaperTypeValue.A4
                End If

                If IsDBNull(dbReader("printerType")) = True Then
                    .PrinterType = ""
                Else
                    .PrinterType = dbReader("printerType")
                End If
                .NumberAcross = dbReader("numberAcross")
                .NumberDown = dbReader("numberDown")
                .CardWidth = dbReader("cardWidth")
                .CardHeight = dbReader("cardHeight")
                .TopMargin = dbReader("topMargin")
                .LeftMargin = dbReader("leftMargin")
                horizontal = dbReader("horizontalPitch")
                vertical = dbReader("verticalPitch")
                ' Same pitch-to-gap derivation as the inch table, here in millimetres: a pitch of
                ' 90 with a card width of 85 gives a gap of 5.
                .HorizontalSpacing = horizontal - .CardWidth
                .VerticalSpacing = vertical - .CardHeight

                orientationString = dbReader("orientation")

                If orientationString = "Portrait" Then
                    .Orientation = PageLayout.OrientationValue.Portrait
                ElseIf orientationString = "Landscape" Then
                    .Orientation = PageLayout.OrientationValue.Landscape
                End If
            End With

            Me.PredefinedPageLayouts(index) = tempPageLayout

            index = index + 1
        Loop

        dbReader.Close()


        '-----create custom page layouts -----
        dbCommand = New OleDbCommand("SELECT * FROM pageLayoutsCustom " + _
            "ORDER BY manufacturerName ASC, productSKU ASC;", dbConnection)

        dbReader = dbCommand.ExecuteReader()

        'exit if there is no rows
        If dbReader.HasRows = False Then
            dbReader.Close()
            dbConnection.Close()
            Exit Sub
        End If

        Do While dbReader.Read()
            tempPageLayout = New PageLayout()

            'increase the size of the array by 1
            ReDim Preserve _
                PredefinedPageLayouts(index)

            'add the layout to the array
            With tempPageLayout
                ' The table's manufacturer and description columns are not read; every custom row
                ' is filed under "Custom", and the "Custom" lookups depend on that name.
                .ManufacturerName = "Custom"
                .ProductSKU = dbReader("productSKU")
                .Description = "Custom"

                paperType = dbReader("paperType")

                If paperType = "Letter" Then
                    .PaperType = PageLayout.PaperTypeValue.Letter
                ElseIf paperType = "A4" Then
                    .PaperType = PageLayout.PaperTypeValue.A4
                End If

                ' Only custom rows take their unit from the paper: Letter means Inch and A4 means
                ' Millimeter. An unrecognised paper leaves MeasurementUnit at 0.
                Select Case .PaperType
                    Case PageLayout.PaperTypeValue.Letter
                        .MeasurementUnit = PageLayout.MeasurementUnitValue.Inch
                    Case PageLayout.PaperTypeValue.A4
                        .MeasurementUnit = PageLayout.MeasurementUnitValue.Millimeter
                End Select

                If IsDBNull(dbReader("printerType")) = True Then
                    .PrinterType = ""
                Else
                    .PrinterType = dbReader("printerType")
                End If
                .NumberAcross = dbReader("numberAcross")
                .NumberDown = dbReader("numberDown")
                .CardWidth = dbReader("cardWidth")
                .CardHeight = dbReader("cardHeight")
                .TopMargin = dbReader("topMargin")
                .LeftMargin = dbReader("leftMargin")
                horizontal = dbReader("horizontalPitch")
                vertical = dbReader("verticalPitch")
                .HorizontalSpacing = horizontal - .CardWidth
                .VerticalSpacing = vertical - .CardHeight

                orientationString = dbReader("orientation")

                If orientationString = "Portrait" Then
                    .Orientation = PageLayout.OrientationValue.Portrait
                ElseIf orientationString = "Landscape" Then
                    .Orientation = PageLayout.OrientationValue.Landscape
                End If
            End With

            Me.PredefinedPageLayouts(index) = tempPageLayout

            index = index + 1
        Loop

        ' The connection closes only after all three tables have been read; each early exit above
        ' closes it itself.
        dbReader.Close()

        'close connection
        dbConnection.Close()

    End Sub
#End Region

#Region "AddCustomLayout"
    ''' <summary>
    ''' The layout object passed in is stored by reference, so later changes to it are seen through
    ''' the list.
    ''' </summary>
    Public Sub AddCustomLayout(ByVal pageLayoutToAdd As PageLayout)
        Dim index As Integer

        ' An existing layout with the same SKU, ignoring case and surrounding spaces, is replaced
        ' in place whatever its manufacturer, and the array keeps its size. Otherwise the array
        ' grows by one and the new layout fills the last slot.
        For index = 0 To PredefinedPageLayouts.GetUpperBound(0)
            If PredefinedPageLayouts(index).ProductSKU.ToLower.Trim = _
            pageLayoutToAdd.ProductSKU.ToLower.Trim Then
                PredefinedPageLayouts(index) = pageLayoutToAdd
                ' Leaving here keeps a replaced layout from also being appended below.
                Exit Sub
            End If
        Next

        'increase array dimension by 1
        ReDim Preserve PredefinedPageLayouts(PredefinedPageLayouts.GetUpperBound(0) + _
            1)

        'add the layout to the end of the array
        PredefinedPageLayouts(PredefinedPageLayouts.GetUpperBound(0)) = pageLayoutToAdd

    End Sub
#End Region

End Class
