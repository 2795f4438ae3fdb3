''' <summary>
''' Shows a usage hint for the drawing tool the user picked, explaining how to draw that kind of
''' item on the business card. The caller passes the tool's name, and the matching instruction
''' replaces the text of a single label.
''' </summary>
Public Class DrawingTipControl

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' ToolName must equal one of the listed names; any other value, including Nothing, matches no
    ''' case and leaves the previous tip on the label.
    ''' </summary>
    Public Sub ShowTipForDrawingTool(ByVal ToolName As String)
        Select Case ToolName
            Case "TextTool"
                lblDrawingTip.Text = "Click anywhere on the Business Card, hold down the mouse and move the mouse cursor to draw the outline of the text box. Then type in the text you want displayed. Click outside the text box when you are finished editing your text."
            ' The bitmap tool is the only one whose tip describes choosing a picture instead of
            ' drawing with the mouse.
            Case "BitmapTool"
                lblDrawingTip.Text = "Select the picture you want displayed on the Business Card. Once you've done so, the picture is inserted in the center of the Business Card. You can then resize and move the picture by selecting it."
            Case "LineTool"
                lblDrawingTip.Text = "Click anywhere on the Business Card, hold down the mouse and move the mouse cursor to draw a line."
            ' Polyline, polygon and curve tools share a click-per-point pattern ended by a double
            ' click, while the other drawing tools use press, drag and release.
            Case "PolyLineTool"
                lblDrawingTip.Text = "Click anywhere on the Business Card, then keep clicking on the Business Card to form the polyline. Double click to stop adding points and draw the polyline."
            Case "RectangleTool"
                lblDrawingTip.Text = "Click anywhere on the Business Card, hold down the mouse and move the mouse cursor to draw a rectangle."
            Case "RoundRectTool"
                lblDrawingTip.Text = "Click anywhere on the Business Card, hold down the mouse and move the mouse cursor to draw a rounded rectangle."
            Case "EllipseTool"
                lblDrawingTip.Text = "Click anywhere on the Business Card, hold down the mouse and move the mouse cursor to draw an ellipse."
            Case "PolygonTool"
                lblDrawingTip.Text = "Click anywhere on the Business Card, then keep clicking on the Business Card to form the polygon. Double click to stop adding points and draw the polygon."
            Case "CurveTool"
                lblDrawingTip.Text = "Click anywhere on the Business Card, then keep clicking on the Business Card to define the curve. Double click to stop adding points and draw the curve."
            Case "ArcTool"
                lblDrawingTip.Text = "Click anywhere on the Business Card, hold down the mouse and move the mouse cursor to draw an arc."
        End Select
    End Sub

End Class
