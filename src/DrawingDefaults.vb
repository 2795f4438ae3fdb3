' Resets diagram objects to one fixed look. Filled shapes, plain shapes and text nodes each have
' their own method, which overwrites the styling of the object passed in. No method returns a
' value or keeps state, so they can be called in any order and repeated.
Option Strict On 

Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.Diagram



Public class DrawingDefaults
    ''' <summary>
    ''' Gives a one-unit black outline and a solid white fill, and zeroes the gradient angle and
    ''' centre so no earlier gradient settings carry over.
    ''' </summary>
    Public Sub SetFilledShapeDefaults(ByVal filledShapeToSet As FilledShape)
        filledShapeToSet.LineStyle.LineWidth = 1.0!
        filledShapeToSet.LineStyle.LineColor = Color.Black
        filledShapeToSet.FillStyle.Type = FillStyleType.Solid
        filledShapeToSet.FillStyle.Color = Color.White
        filledShapeToSet.FillStyle.ForeColor = Color.White
        filledShapeToSet.FillStyle.GradientAngle = 0.0!
        filledShapeToSet.FillStyle.GradientCenter = 0.0!
        ' Shadow visibility stays as the shape already had it; only the shadow's colour, alpha
        ' factor and offsets are reset below.
        If filledShapeToSet.ShadowStyle.Visible Then
            filledShapeToSet.ShadowStyle.Visible = True
        Else
            filledShapeToSet.ShadowStyle.Visible = False
        End If
        filledShapeToSet.ShadowStyle.AlphaFactor = 128
        filledShapeToSet.ShadowStyle.Color = Color.DimGray
        filledShapeToSet.ShadowStyle.OffsetX = 6.0!
        filledShapeToSet.ShadowStyle.OffsetY = 6.0!
    End Sub
    
    ''' <summary>
    ''' Sets the same outline used for filled shapes, so both kinds share one border look.
    ''' </summary>
    Public Sub SetShapeDefaults(ByVal shapeToSet As Shape)
        shapeToSet.LineStyle.LineWidth = 1.0!
        shapeToSet.LineStyle.LineColor = Color.Black
    End Sub
    
    ''' <summary>
    ''' Centres plain 10-point black Arial text on a transparent background with the border hidden;
    ''' the border colour and width are still set for when the border is shown.
    ''' </summary>
    Public Sub SetTextDefaults(ByVal textToSet As TextNode)
        textToSet.HorizontalAlignment = StringAlignment.Center
        textToSet.VerticalAlignment = StringAlignment.Center
        textToSet.FontStyle.Italic = False
        textToSet.FontStyle.Bold = False
        textToSet.FontStyle.Underline = False
        textToSet.FontStyle.Family = "Arial"
        textToSet.FontStyle.Size = 10.0!
        textToSet.FillStyle.Color = Color.Black
        textToSet.BackgroundStyle.Color = Color.Transparent
        textToSet.BorderStyle.ShowBorder = False
        textToSet.BorderStyle.BorderColor = Color.Black
        textToSet.BorderStyle.BorderWidth = 1
        
        ' We must set the text property this way to force
        'the control to size itself correctly for the text assigned to it.
        Dim tempText As String = textToSet.Text
        textToSet.Text = tempText
        
    End Sub
End Class
