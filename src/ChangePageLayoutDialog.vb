''' <summary>
''' A dialog for choosing a page layout and its orientation. The layout comes either from a
''' manufacturer's card stock list or from a list of custom layouts. Picking a layout records its
''' orientation once, then sets it to portrait. The orientation option sets write straight into the
''' selected layout object. On close, every recorded layout gets its first orientation back, except
''' the selected one when the result is OK, so cancelling leaves all touched layouts as they were.
''' PredefinedPageLayouts must be assigned before the form loads, because Load and every handler
''' read through it.
''' </summary>
Public Class ChangePageLayoutDialog
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region


    Private _predefinedPageLayouts As PredefinedPageLayouts
    Public Property PredefinedPageLayouts() As PredefinedPageLayouts
        Set(ByVal Value As PredefinedPageLayouts)
            _predefinedPageLayouts = Value
        End Set
        Get
            Return _predefinedPageLayouts
        End Get
    End Property

    ''' <summary>
    ''' Each combo selection overwrites this, and sets it to Nothing when a lookup finds no layout.
    ''' </summary>
    Private _selectedPageLayout As PageLayout
    Public Property SelectedPageLayout() As PageLayout
        Set(ByVal Value As PageLayout)
            _selectedPageLayout = Value
        End Set
        Get
            Return _selectedPageLayout
        End Get
    End Property

    ''' <summary>
    ''' The layouts are the program's own (the designer's current card and the toolbar use them): the
    ''' orientation each had before the dialog first wrote to it, keyed by the layout.
    ''' </summary>
    Private _orientationsBefore As New Hashtable

    Private Sub NoteOrientation()
        ' Only the first write is kept, so the stored value is the orientation from before the
        ' dialog touched the layout. For example, if A starts portrait, is set to landscape, then
        ' B is picked and A again, A's entry still holds portrait.
        If Not _orientationsBefore.ContainsKey(_selectedPageLayout) Then _orientationsBefore.Add(_selectedPageLayout, _selectedPageLayout.Orientation)
    End Sub

    ''' <summary>
    ''' Every layout written to gets its orientation back, except the one returned on Done.
    ''' </summary>
    Private Sub ChangePageLayoutDialog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dim layout As PageLayout
        For Each layout In _orientationsBefore.Keys
            ' Keys are the layout objects themselves, compared by reference. If A and then B are
            ' picked and OK is pressed, A is restored and B keeps its chosen orientation; on any
            ' other result both are restored.
            If Not (DialogResult = Windows.Forms.DialogResult.OK AndAlso layout Is _selectedPageLayout) Then
                layout.Orientation = _orientationsBefore(layout)
            End If
        Next
    End Sub

    Private Sub ChangePageLayoutDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim iManufacturers As Integer, iCustomLayouts As Integer

        ' An empty name array has upper bound -1, so the loop adds nothing.
        For iManufacturers = 0 To PredefinedPageLayouts.ManufacturerNames.GetUpperBound(0)
            cmbManufacturers.Items.Add(PredefinedPageLayouts.ManufacturerNames(iManufacturers))
        Next

        For iCustomLayouts = 0 To PredefinedPageLayouts.CustomLayoutNames.GetUpperBound(0)
            cmbCustomLayoutNames.Items.Add(PredefinedPageLayouts.CustomLayoutNames(iCustomLayouts))
        Next
    End Sub

    Private Sub cmbManufacturers_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbManufacturers.ValueChanged
        RefreshCardStockList(cmbManufacturers.Text)
    End Sub

    Private Sub RefreshCardStockList(ByVal manufacturerName As String)

        Dim cardStockSKUs() As String
        cmbCardStocks.Enabled = True
        Dim i As Integer

        ' A Nothing result disables the stock combo but leaves its previous items in it.
        cardStockSKUs = PredefinedPageLayouts.GetCardStocksForManufacturer(cmbManufacturers.Text)
        If cardStockSKUs Is Nothing Then
            cmbCardStocks.Enabled = False
        Else
            cmbCardStocks.Items.Clear()
            cmbCardStocks.Enabled = True
            ' Clearing the text drops a SKU left over from the previous manufacturer.
            cmbCardStocks.Text = Nothing
            For i = 0 To cardStockSKUs.GetUpperBound(0)
                cmbCardStocks.Items.Add(cardStockSKUs(i))
            Next
        End If


    End Sub

    Private Sub cmbCardStocks_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCardStocks.ValueChanged
        ' An empty or Nothing text, as after the clear in RefreshCardStockList, leaves the
        ' selection and labels unchanged.
        If Not (cmbCardStocks.Text Is Nothing) AndAlso cmbCardStocks.Text <> "" Then
            _selectedPageLayout = PredefinedPageLayouts.GetPageLayout(cmbManufacturers.Text, cmbCardStocks.Text)
            If _selectedPageLayout Is Nothing Then
                ' The labels keep the text of the previous layout here.
                cmdDone.Enabled = False
            Else
                lblDescription.Text = SelectedPageLayout.CompleteDescription()
                lblPrinterType.Text = SelectedPageLayout.PrinterType
                ' This must run before the snap to portrait below, or the recorded original would
                ' always be portrait.
                NoteOrientation()
                ostOrientation.CheckedIndex = 0  ' snap it to portrait whenever anything changes
                _selectedPageLayout.Orientation = PageLayout.OrientationValue.Portrait  ' the layout too: an index already 0 raises no ValueChanged
                cmdDone.Enabled = True
            End If
        End If
    End Sub


    Private Sub cmbCustomLayoutNames_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCustomLayoutNames.ValueChanged
        ' Custom layouts are looked up under the manufacturer name "Custom" with the entry's name
        ' as the SKU.
        _selectedPageLayout = PredefinedPageLayouts.GetPageLayoutByManufacturerNameAndSKU("Custom", cmbCustomLayoutNames.Text)
        If _selectedPageLayout Is Nothing Then
            cmdDone.Enabled = False
            Return
        End If
        lblCustomDescription.Text = SelectedPageLayout.CompleteDescription()
        ' Same order as the stock handler: record first, then force portrait.
        NoteOrientation()
        ostCustomOrientation.CheckedIndex = 0  ' snap it to portrait whenever anything changes
        _selectedPageLayout.Orientation = PageLayout.OrientationValue.Portrait
        cmdDone.Enabled = True
    End Sub

    Private Sub ostOrientation_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ostOrientation.ValueChanged

        ' Before any layout is selected, toggling orientation changes nothing.
        If _selectedPageLayout Is Nothing Then Return
        If ostOrientation.CheckedIndex = 0 Then
            _selectedPageLayout.Orientation = PageLayout.OrientationValue.Portrait
        Else
            _selectedPageLayout.Orientation = PageLayout.OrientationValue.Landscape
        End If
    End Sub

    ''' <summary>
    ''' Both option sets write to the same selected layout: whichever list made the most recent
    ''' selection.
    ''' </summary>
    Private Sub ostCustomOrientation_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ostCustomOrientation.ValueChanged
        If _selectedPageLayout Is Nothing Then Return
        If ostCustomOrientation.CheckedIndex = 0 Then
            _selectedPageLayout.Orientation = PageLayout.OrientationValue.Portrait
        Else
            _selectedPageLayout.Orientation = PageLayout.OrientationValue.Landscape
        End If
    End Sub
End Class
