''' <summary>
''' The wizard's "Custom Layout" tab: lists the names of the custom layouts and shows the sheet
''' settings of a layout (the card stock picked in the wizard, or a custom layout picked here).
''' </summary>
Public Class CustomPageLayoutControl

    ''' <summary>
    ''' The wizard's own loaded instance, so both tabs read one set of layouts.
    ''' </summary>
    Private _predefinedPageLayouts As PredefinedPageLayouts

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Sub SetPredefinedPageLayouts(ByVal layouts As PredefinedPageLayouts)
        _predefinedPageLayouts = layouts
    End Sub

    ''' <summary>
    ''' Refills the name list from the layouts set by SetPredefinedPageLayouts.
    ''' </summary>
    Public Sub RefreshCustomLayoutNames()
        cmbCustomLayoutNames.Items.Clear()
        If _predefinedPageLayouts Is Nothing Then Return

        ' CustomLayoutNames is Nothing when there are no custom layouts.
        Dim names() As String = _predefinedPageLayouts.CustomLayoutNames
        If names Is Nothing Then Return
        Dim i As Integer
        For i = 0 To names.GetUpperBound(0)
            cmbCustomLayoutNames.Items.Add(names(i))
        Next
    End Sub

    ''' <summary>
    ''' Shows the sheet settings of the layout; Nothing clears them. The paper size is in inches
    ''' for Letter and in millimetres for A4 (as PageLayout.PaperType sets it); card size, margins
    ''' and spacing are in the layout's own measurement unit.
    ''' </summary>
    Public Sub RefreshPageLayoutSettings(ByVal layout As PageLayout)
        If layout Is Nothing Then
            lblPaper.Text = ""
            lblUnit.Text = ""
            lblCardSize.Text = ""
            lblMargins.Text = ""
            lblSpacing.Text = ""
            lblGrid.Text = ""
            lblOrientation.Text = ""
            Return
        End If

        Dim unit As String = ""
        Select Case layout.MeasurementUnit
            Case PageLayout.MeasurementUnitValue.Inch
                unit = "inches"
            Case PageLayout.MeasurementUnitValue.Millimeter
                unit = "mm"
        End Select

        Select Case layout.PaperType
            Case PageLayout.PaperTypeValue.Letter
                lblPaper.Text = "Letter (" & layout.PaperWidth & " x " & layout.PaperHeight & " inches)"
            Case PageLayout.PaperTypeValue.A4
                lblPaper.Text = "A4 (" & layout.PaperWidth & " x " & layout.PaperHeight & " mm)"
            Case Else
                lblPaper.Text = ""
        End Select
        lblUnit.Text = unit
        lblCardSize.Text = layout.CardWidth & " x " & layout.CardHeight & " " & unit
        lblMargins.Text = "left " & layout.LeftMargin & ", top " & layout.TopMargin & " " & unit
        lblSpacing.Text = "horizontal " & layout.HorizontalSpacing & ", vertical " & layout.VerticalSpacing & " " & unit
        lblGrid.Text = layout.NumberAcross & " across x " & layout.NumberDown & " down (" & layout.NumberAcross * layout.NumberDown & " cards)"
        Select Case layout.Orientation
            Case PageLayout.OrientationValue.Portrait
                lblOrientation.Text = "Portrait"
            Case PageLayout.OrientationValue.Landscape
                lblOrientation.Text = "Landscape"
            Case Else
                lblOrientation.Text = ""
        End Select
    End Sub

    Private Sub cmbCustomLayoutNames_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCustomLayoutNames.ValueChanged
        ' In VB a Nothing text equals "", so a cleared list shows nothing either.
        If cmbCustomLayoutNames.Text = "" Or _predefinedPageLayouts Is Nothing Then Return
        RefreshPageLayoutSettings(_predefinedPageLayouts.GetCustomPageLayout(cmbCustomLayoutNames.Text))
    End Sub
End Class
