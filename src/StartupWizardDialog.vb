''' <summary>
''' Lets the user start from one of three sources: a predefined page layout picked by manufacturer
''' and card stock, a saved file picked in an open-file dialog, or a template from the templates
''' viewer. Picking a layout empties the file name, and picking a file or template clears the
''' layout, so after any handler at most one of FileToLoad and SelectedPageLayout is set. Done is
''' enabled only while one of them is. The layout catalog is created in the Load handler, so the
''' combo and orientation handlers rely on Load having run first.
''' </summary>
Public Class StartupWizardDialog

    'would ideally not be here, but somehow associated with its dataset...
    Private myPredefinedPageLayouts As PredefinedPageLayouts
    ''' <summary>
    ''' Nothing unless a manufacturer and card stock resolve to a layout; the orientation handler
    ''' writes into this same object.
    ''' </summary>
    Private _selectedPageLayout As PageLayout = Nothing

    ''' <summary>
    ''' An empty string means no file or template; Done's state is tested through its Length, so it
    ''' is never set to Nothing here.
    ''' </summary>
    Private _fileToLoad As String = ""

    Public ReadOnly Property FileToLoad() As String
        Get
            Return _fileToLoad
        End Get
    End Property

    Public ReadOnly Property SelectedPageLayout() As PageLayout
        Get
            Return _selectedPageLayout
        End Get
    End Property

    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' One catalog instance feeds both the manufacturer list and the custom layout control.
    ''' </summary>
    Private Sub StartupWizardDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        myPredefinedPageLayouts = New PredefinedPageLayouts
        myPredefinedPageLayouts.Load()
        Dim i As Integer = 0
        ' For an empty array GetUpperBound(0) is -1, so the loop adds nothing.
        For i = 0 To myPredefinedPageLayouts.ManufacturerNames.GetUpperBound(0)
            cmbManufacturers.Items.Add(myPredefinedPageLayouts.ManufacturerNames(i))
        Next

        CustomPageLayoutControl.SetPredefinedPageLayouts(myPredefinedPageLayouts)
        CustomPageLayoutControl.RefreshCustomLayoutNames()
    End Sub

    Private Sub cmbManufacturers_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbManufacturers.ValueChanged
        RefreshCardStockList(cmbManufacturers.Text)
        cmbCardStocks.Text = ""
    End Sub

    Private Sub RefreshCardStockList(ByVal manufacturerName As String)
        ' Only the argument is checked for Nothing; the lookup below reads the combo text itself.
        If manufacturerName Is Nothing Then Return

        Dim i As Integer
        Dim cardStocks As String() = myPredefinedPageLayouts.GetCardStocksForManufacturer(cmbManufacturers.Text)
        ' With no stocks returned, the previous list and its enabled state are left as they were.
        If cardStocks Is Nothing Then
            Return
        End If
        cmbCardStocks.Items.Clear()
        For i = 0 To cardStocks.GetUpperBound(0)
            cmbCardStocks.Items.Add(cardStocks(i))
        Next
        cmbCardStocks.Enabled = True
    End Sub

    Private Sub cmbCardStocks_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCardStocks.ValueChanged
        ' An emptied card stock is no choice: a file or template picked earlier stays.
        If cmbManufacturers.Text = "" Or cmbCardStocks.Text = "" Then
            _selectedPageLayout = Nothing
            cmdDone.Enabled = _fileToLoad.Length > 0
            Return
        End If
        _selectedPageLayout = myPredefinedPageLayouts.GetPageLayout(cmbManufacturers.Text, cmbCardStocks.Text)
        _fileToLoad = ""
        ' _fileToLoad was just emptied, so this disables Done whenever the manufacturer and stock
        ' pair finds no layout.
        If _selectedPageLayout Is Nothing And _fileToLoad.Length = 0 Then
            cmdDone.Enabled = False
            Return
        End If
        cmdDone.Enabled = True


        CustomPageLayoutControl.RefreshPageLayoutSettings(SelectedPageLayout)

        'display the infos from the selected page...
        lblDescription.Text = SelectedPageLayout.CompleteDescription()
        lblPrinterType.Text = SelectedPageLayout.PrinterType
        ' If this changes the index, ostOrientation_ValueChanged writes the orientation into the
        ' newly fetched layout; an index already 0 raises no ValueChanged, so the layout is set too.
        ostOrientation.CheckedIndex = 0
        _selectedPageLayout.Orientation = PageLayout.OrientationValue.Portrait
        cmdDone.Enabled = True
    End Sub

    ''' <summary>
    ''' Cancelling the dialog keeps whatever layout, file or template was chosen before.
    ''' </summary>
    Private Sub cmdOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenFile.Click
        'present user with file dialog, filtered on saved business cards
        Dim myFileDialog As New System.Windows.Forms.OpenFileDialog()
        myFileDialog.RestoreDirectory = True
        myFileDialog.CheckFileExists = True
        myFileDialog.DefaultExt = "abc"
        myFileDialog.Filter = "BRITEREX Business Cards (*.abc)|*.abc"
        myFileDialog.Multiselect = False
        'show the dialog and do your stuff
        If (myFileDialog.ShowDialog() = DialogResult.OK) Then
            txtFileName.Visible = True
            txtFileName.Text = myFileDialog.FileName
            ' Clearing the layout keeps the caller from seeing both a file and a layout.
            _selectedPageLayout = Nothing
            _fileToLoad = txtFileName.Text
            cmdDone.Enabled = True
        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' A template replaces any earlier file or layout choice in the same way as an opened file.
    ''' </summary>
    Private Sub TemplatesViewerControl_TemplateSelected(ByVal sender As Object, ByVal e As BusinessCardVersion3.TemplatesViewerControl.TemplateChangedEventArgs) Handles TemplatesViewerControl.TemplateSelected
        _fileToLoad = e.TemplateFileName
        cmdDone.Enabled = True
        _selectedPageLayout = Nothing
    End Sub

    Private Sub ostOrientation_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ostOrientation.ValueChanged
        ' Orientation clicks before a layout exists are ignored; any index other than 0 is treated
        ' as Landscape.
        If _selectedPageLayout Is Nothing Then Return
        If ostOrientation.CheckedIndex = 0 Then
            _selectedPageLayout.Orientation = PageLayout.OrientationValue.Portrait
        Else : _selectedPageLayout.Orientation = PageLayout.OrientationValue.Landscape
        End If
    End Sub
End Class
