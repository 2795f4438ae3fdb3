' Hosts a tab control of property panels for a business-card diagram and keeps them in step with
' the current node selection. A selection change is sorted by node kind (text, symbol, filled
' shape or unfilled shape), the matching tabs are shown, and the nodes are copied into the shared
' SelectedNodes collection. The first selected node's values are then loaded into the panels. When
' a panel reports an edit, the matching handler writes the new values to every node in
' SelectedNodes. The panels' NodePropertyChanged events and the card panel's events are raised
' again from this control.
Option Explicit On 

Imports Syncfusion.Windows.Forms.Diagram
Imports Syncfusion.Windows.Forms
Imports BusinessCardVersion3.Utils
Imports BusinessCardDesigner

Public Class PropertiesControl

    ''' <summary>
    ''' Card and page-layout events pass straight through from CardPropertiesControl, while
    ''' NodePropertyChanged is raised by the relay handlers near the end of the class after they
    ''' attach the selection.
    ''' </summary>
    Public Event CardPropertyChanged(ByVal sender As Object, ByVal e As CardPropertiesControl.CardPropertyChangedEventArgs)
    Public Event PageLayoutChanged(ByVal sender As Object, ByVal e As CardPropertiesControl.PageLayoutChangedEventArgs)
    Public Event NodePropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)

#Region "Public Classes"
    ''' <summary>
    ''' Argument type the panels raise for a single node property edit; the relays here fill Nodes
    ''' with the current selection before raising it again.
    ''' </summary>
    Public Class PropertyChangedEventArgs
        Inherits EventArgs

        Public Property PropertyName As String
        Public Property PropertyValue As Object
        Public Property Nodes As Syncfusion.Windows.Forms.Diagram.NodeCollection

    End Class
#End Region

#Region "Private Types"
    ''' <summary>
    ''' Category that decides which tabs to show; None names no node kind but marks a mixed
    ''' selection, which hides the whole tab control.
    ''' </summary>
    Private Enum NodeType
        UnfilledShape
        FilledShape
        Text
        Symbol
        None
    End Enum
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Rebuilds tabs from the first selected node's type alone and reloads the panels; it does
    ''' nothing when SelectedNodes is Nothing or empty. Tabs are not hidden first, so any tab
    ''' already visible stays visible.
    ''' </summary>
    Public Sub RefreshProperties()
        If Not SelectedNodes Is Nothing Then
            If SelectedNodes.Count = 0 Then
                Exit Sub
            End If
            ShowPropertyTabs(SelectedNodeType(SelectedNodes(0)))
            ShowNodeProperties()
        End If

    End Sub


    ''' <summary>
    ''' Makes the event's node the only selected node, dropping any others, then shows its tabs and
    ''' values; a Nothing node leaves everything unchanged.
    ''' </summary>
    Public Sub ShowPropertiesOnTextNodeTextChange(ByVal evtArgs As PropertyEventArgs)
        If evtArgs.Node Is Nothing Then
            Exit Sub
        End If
        SelectedNodes.Clear()
        SelectedNodes.Add(evtArgs.Node)
        ShowPropertyTabs(SelectedNodeType(SelectedNodes(0)))
        ShowNodeProperties()

    End Sub

    ''' <summary>
    ''' Order matters here: tabs are hidden, then the needed ones are shown while SelectedNodes is
    ''' refilled, and only then are panel values read from SelectedNodes(0).
    ''' </summary>
    Public Sub ShowPropertiesOnNodeSelect(ByVal evtArgs As BusinessCardDesigner.SelectionChangedEventArgs)

        HideAllPropertyTabs()
        ShowPropertyTabs(evtArgs)
        ShowNodeProperties()

    End Sub
#End Region

#Region "Helper methods"
    ''' <summary>
    ''' Hides every tab but leaves tbProperties.Visible as it was. After a mixed selection the
    ''' control stays hidden until a single node type, an empty selection or a drawing tool's tip
    ''' makes it visible again.
    ''' </summary>
    Private Sub HideAllPropertyTabs()
        Dim i As Int32

        For i = 0 To tbProperties.Tabs.Count - 1
            tbProperties.Tabs(i).Visible = False
        Next i

    End Sub

    ''' <summary>
    ''' Only turns tabs on, never off, so a caller wanting a clean set must call HideAllPropertyTabs
    ''' first. Symbol and FilledShape get the same Style and Shadow tabs because a Symbol is edited
    ''' through a filled shape.
    ''' </summary>
    Private Sub ShowPropertyTabs(ByVal nodeTypeToUse As NodeType)

        Select Case nodeTypeToUse
            Case NodeType.None
                tbProperties.Visible = False
            Case NodeType.FilledShape
                tbProperties.Tabs("Style").Visible = True
                tbProperties.Tabs("Shadow").Visible = True
                tbProperties.Visible = True
            Case NodeType.Text
                tbProperties.Tabs("Text").Visible = True
                tbProperties.Tabs("Text Background").Visible = True
                tbProperties.Visible = True
            Case NodeType.UnfilledShape
                tbProperties.Tabs("Unfilled Style").Visible = True
                tbProperties.Visible = True
            Case NodeType.Symbol
                tbProperties.Tabs("Style").Visible = True
                tbProperties.Tabs("Shadow").Visible = True
                tbProperties.Visible = True
        End Select

    End Sub

    ''' <summary>
    ''' An empty selection clears SelectedNodes and shows the Card tab so card settings can be
    ''' edited; a non-empty one shows tabs for its shared type and copies the nodes.
    ''' </summary>
    Private Sub ShowPropertyTabs(ByVal evtArgs As BusinessCardDesigner.SelectionChangedEventArgs)
        If evtArgs.SelectedNodes.Count = 0 Then

            SelectedNodes.Clear()
            tbProperties.Visible = True
            tbProperties.Tabs("Card").Visible = True

        ElseIf evtArgs.SelectedNodes.Count > 0 Then

            ' Example: a TextNode plus a Rectangle gives Text against FilledShape, so None hides
            ' the control, yet the nodes are still copied below and their first node's values are
            ' still loaded afterwards.
            Dim nodeTypeToShow As NodeType = SelectedNodesType(evtArgs.SelectedNodes)
            ShowPropertyTabs(nodeTypeToShow)
            SelectedNodes.Clear()
            If evtArgs.SelectedNodes.Count > 0 Then
                ' The nodes go into this control's own collection, which the write handlers and
                ' relays read instead of the event's collection.
                SelectedNodes.Add(evtArgs.SelectedNodes, 0)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Needs at least one node, since nodes(0) is read before the loop; the caller only calls it
    ''' with a non-empty selection. Returns the shared type, or None at the first node whose type
    ''' differs.
    ''' </summary>
    Private Function SelectedNodesType(ByVal nodes As Syncfusion.Windows.Forms.Diagram.NodeCollection) As NodeType
        Dim nodeTypeFound As NodeType = SelectedNodeType(nodes(0))

        For Each n As Syncfusion.Windows.Forms.Diagram.INode In nodes
            If SelectedNodeType(n) <> nodeTypeFound Then
                Return NodeType.None
            End If
        Next n

        Return nodeTypeFound

    End Function

    ''' <summary>
    ''' Sorts by runtime type: open outlines (arc, line, polyline, curve) are unfilled, and
    ''' rectangles, rounded rectangles, ellipses, closed curves and polygons are filled.
    ''' </summary>
    Private Function SelectedNodeType(ByVal node As Syncfusion.Windows.Forms.Diagram.INode) As NodeType

        If TypeOf (node) Is Syncfusion.Windows.Forms.Diagram.TextNode Then
            Return NodeType.Text
        End If

        If TypeOf (node) Is Syncfusion.Windows.Forms.Diagram.Symbol Then
            Return NodeType.Symbol
        End If

        If TypeOf (node) Is Syncfusion.Windows.Forms.Diagram.Arc _
        Or TypeOf (node) Is Syncfusion.Windows.Forms.Diagram.Line _
        Or TypeOf (node) Is Syncfusion.Windows.Forms.Diagram.PolyLine _
        Or TypeOf (node) Is Syncfusion.Windows.Forms.Diagram.Curve _
        Then
            Return NodeType.UnfilledShape
        End If

        If TypeOf (node) Is Syncfusion.Windows.Forms.Diagram.Rectangle _
        Or TypeOf (node) Is Syncfusion.Windows.Forms.Diagram.RoundRect _
        Or TypeOf (node) Is Syncfusion.Windows.Forms.Diagram.Ellipse _
        Or TypeOf (node) Is Syncfusion.Windows.Forms.Diagram.ClosedCurve _
        Or TypeOf (node) Is Syncfusion.Windows.Forms.Diagram.Polygon _
        Then
            Return NodeType.FilledShape
        End If
    End Function


#End Region

#Region "Properties"

    ''' <summary>
    ''' Shared selection read by every write handler and relay; the setter replaces it wholesale,
    ''' and the selection methods clear and refill it.
    ''' </summary>
    Private _selectedNodes As New Syncfusion.Windows.Forms.Diagram.NodeCollection
    Public Property SelectedNodes() As Syncfusion.Windows.Forms.Diagram.NodeCollection
        Get
            Return _selectedNodes
        End Get

        Set(ByVal Value As Syncfusion.Windows.Forms.Diagram.NodeCollection)
            _selectedNodes = Value

        End Set
    End Property

#End Region

#Region "Card Style"

    ''' <summary>
    ''' Loads panel values from the first selected node only, so with several nodes selected the
    ''' panels show that node's values, and an edit then writes them to all. The checks are separate
    ''' Ifs, not ElseIf, so a node matching more than one type fills each matching panel.
    ''' </summary>
    Private Sub ShowNodeProperties()
        If SelectedNodes.Count = 0 Then
            Exit Sub
        End If

        If TypeOf SelectedNodes(0) Is Syncfusion.Windows.Forms.Diagram.Symbol Then

            ' A Symbol's values come from its first child, which must be a FilledShape or the
            ' CType cast throws InvalidCastException.
            ShowFilledShapeProperties(CType(CType(SelectedNodes(0), Symbol).GetChild(0), Syncfusion.Windows.Forms.Diagram.FilledShape))

        End If

        If TypeOf SelectedNodes(0) Is Syncfusion.Windows.Forms.Diagram.FilledShape Then


            ShowFilledShapeProperties(CType(SelectedNodes(0), Syncfusion.Windows.Forms.Diagram.FilledShape))


        End If


        If TypeOf SelectedNodes(0) Is Syncfusion.Windows.Forms.Diagram.TextNode Then

            ShowTextProperties(CType(SelectedNodes(0), Syncfusion.Windows.Forms.Diagram.TextNode))

        End If

        If TypeOf SelectedNodes(0) Is Syncfusion.Windows.Forms.Diagram.Shape Then

            ShowUnfilledShapeProperties(CType(SelectedNodes(0), Syncfusion.Windows.Forms.Diagram.Shape))

        End If

    End Sub

    ''' <summary>
    ''' Only SelectedNodes(0) is tested and then the whole collection is written, so every selected
    ''' node must be a Symbol or FilledShape for the casts inside to succeed; a single-type
    ''' selection from ShowPropertyTabs meets this.
    ''' </summary>
    Private Sub StylePropertiesControl_StylePropertiesChanged(ByVal sender As Object, ByVal e As StylePropertiesControl.StylePropertyChangedEventArgs) Handles StylePropertiesControl.StylePropertyChanged

        If TypeOf SelectedNodes(0) Is Syncfusion.Windows.Forms.Diagram.FilledShape Then
            ChangeFilledShapeStyleProperties(SelectedNodes, e.StyleProperties)
        End If
        If TypeOf SelectedNodes(0) Is Syncfusion.Windows.Forms.Diagram.Symbol Then
            ChangeFilledShapeStyleProperties(SelectedNodes, e.StyleProperties)
        End If
    End Sub

    ''' <summary>
    ''' Same first-node test as the style handler; shadow edits reach a Symbol through its first
    ''' child.
    ''' </summary>
    Private Sub ShadowPropertiesControl_ShadowPropertyChanged(ByVal sender As Object, ByVal e As ShadowPropertiesControl.ShadowPropertyChangedEventArgs) Handles ShadowPropertiesControl.ShadowPropertyChanged

        If TypeOf SelectedNodes(0) Is Syncfusion.Windows.Forms.Diagram.FilledShape Then
            ChangeFilledShapeShadowProperties(SelectedNodes, e.ShadowProperties)
        End If
        If TypeOf SelectedNodes(0) Is Syncfusion.Windows.Forms.Diagram.Symbol Then
            ChangeFilledShapeShadowProperties(SelectedNodes, e.ShadowProperties)
        End If
    End Sub

    ''' <summary>
    ''' Every selected node is cast to TextNode, so this relies on a text-only selection.
    ''' </summary>
    Private Sub TextPropertiesControl_TextPropertiesChanged(ByVal sender As Object, ByVal e As TextPropertiesControl.TextPropertyChangedEventArgs) Handles TextPropertiesControl.TextPropertyChanged

        If TypeOf SelectedNodes(0) Is Syncfusion.Windows.Forms.Diagram.TextNode Then
            ChangeTextTextProperties(SelectedNodes, e.TextProperties)
        End If
    End Sub

    ''' <summary>
    ''' The Shape test lets any Shape-typed node through; only the outline width and color are
    ''' written.
    ''' </summary>
    Private Sub UnfilledStylePropertiesControl_UnfilledStylePropertyChanged(ByVal sender As Object, ByVal e As UnfilledStylePropertiesControl.UnfilledStylePropertyChangedEventArgs) Handles UnfilledStylePropertiesControl.UnfilledStylePropertyChanged

        If TypeOf SelectedNodes(0) Is Syncfusion.Windows.Forms.Diagram.Shape Then
            ChangeUnFilledShapeStyleProperties(SelectedNodes, e.UnfilledStyleProperties)
        End If

    End Sub

    ''' <summary>
    ''' Relayed with the original sender, so listeners see CardPropertiesControl as the sender, not
    ''' this control.
    ''' </summary>
    Private Sub CardProperties_CardPropertyChanged(ByVal sender As Object, ByVal e As CardPropertiesControl.CardPropertyChangedEventArgs) Handles CardPropertiesControl.CardPropertyChanged

        RaiseEvent CardPropertyChanged(sender, e)

    End Sub

    Private Sub TextBackgroundPropertiesControl_TextBackgroundPropertyChanged(ByVal sender As Object, ByVal e As TextBackgroundPropertiesControl.TextBackgroundPropertyChangedEventArgs) Handles TextBackgroundPropertiesControl.TextBackgroundPropertyChanged

        If TypeOf SelectedNodes(0) Is Syncfusion.Windows.Forms.Diagram.TextNode Then
            ChangeTextBackgroundProperties(SelectedNodes, e.TextBackgroundProperties)
        End If

    End Sub

    ''' <summary>
    ''' Writes one style to every selected node, reaching a Symbol through its first child. Solid
    ''' selects SolidColor and any other fill value selects Gradient. Both colors and the gradient
    ''' angle and center are written in either case, so they stay stored on the shape whichever fill
    ''' type is active.
    ''' </summary>
    Private Sub ChangeFilledShapeStyleProperties(ByVal FilledShapes As Syncfusion.Windows.Forms.Diagram.NodeCollection, ByVal newStyle As StylePropertiesControl.StylePropertiesClass)
        Dim i As Int32
        Dim f As Syncfusion.Windows.Forms.Diagram.FilledShape


        For i = 0 To FilledShapes.Count - 1

            If TypeOf FilledShapes(i) Is Symbol Then
                f = CType(CType(FilledShapes(i), Symbol).GetChild(0), Syncfusion.Windows.Forms.Diagram.FilledShape)
            Else
                f = CType(FilledShapes(i), Syncfusion.Windows.Forms.Diagram.FilledShape)
            End If

            With f
                .LineStyle.LineWidth = newStyle.OutlineThickness
                .LineStyle.LineColor = newStyle.OutlineColor
                .FillStyle.GradientAngle = newStyle.GradientAngle
                .FillStyle.GradientCenter = newStyle.GradientCenter


                Select Case newStyle.FillStyle
                    Case StylePropertiesControl.FillStyleValue.Solid
                        .FillStyle.Type = Syncfusion.Windows.Forms.Diagram.FillStyleType.SolidColor

                    Case Else
                        .FillStyle.Type = Syncfusion.Windows.Forms.Diagram.FillStyleType.Gradient
                End Select

                .FillStyle.Color = newStyle.FromColor
                .FillStyle.ForeColor = newStyle.ToColor
                ' One Transparency value drives both alpha factors; ShowFilledShapeProperties
                ' reads back only ColorAlphaFactor, which matches while the two stay equal.
                .FillStyle.ColorAlphaFactor = newStyle.Transparency
                .FillStyle.ForeColorAlphaFactor = newStyle.Transparency

            End With

        Next i


    End Sub

    ''' <summary>
    ''' Writes the shadow settings to every selected node, reaching a Symbol through its first child
    ''' as the style write does.
    ''' </summary>
    Private Sub ChangeFilledShapeShadowProperties(ByVal FilledShapes As Syncfusion.Windows.Forms.Diagram.NodeCollection, ByVal newShadow As ShadowPropertiesControl.ShadowPropertiesClass)
        Dim i As Int32
        Dim f As Syncfusion.Windows.Forms.Diagram.FilledShape

        For i = 0 To FilledShapes.Count - 1
            If TypeOf FilledShapes(i) Is Symbol Then
                f = CType(CType(FilledShapes(i), Symbol).GetChild(0), Syncfusion.Windows.Forms.Diagram.FilledShape)
            Else
                f = CType(FilledShapes(i), Syncfusion.Windows.Forms.Diagram.FilledShape)
            End If


            With f

                .ShadowStyle.Visible = newShadow.Show
                .ShadowStyle.Color = newShadow.Color

                .ShadowStyle.AlphaFactor = newShadow.Transparency
                .ShadowStyle.OffsetX = newShadow.XOffset
                .ShadowStyle.OffsetY = newShadow.YOffset
            End With

        Next i


    End Sub

    ''' <summary>
    ''' Fills the Style and Shadow panels from one filled shape; the gradient values are not read
    ''' one by one, but SetPropertyFillStyle receives the whole FillStyle.
    ''' </summary>
    Private Sub ShowFilledShapeProperties(ByVal FilledShape As Syncfusion.Windows.Forms.Diagram.FilledShape)

        With Me.StylePropertiesControl

            .PropertyOutlineThickness = FilledShape.LineStyle.LineWidth

            .PropertyOutlineColor = FilledShape.LineStyle.LineColor

            .SetPropertyFillStyle(FilledShape.FillStyle)

            .PropertyFromColor = FilledShape.FillStyle.Color
            .PropertyToColor = FilledShape.FillStyle.ForeColor
            .PropertyTransparency = FilledShape.FillStyle.ColorAlphaFactor

        End With

        With Me.ShadowPropertiesControl

            .PropertyShow = FilledShape.ShadowStyle.Visible
            .PropertyColor = FilledShape.ShadowStyle.Color

            .PropertyTransparency = FilledShape.ShadowStyle.AlphaFactor
            ' CInt rounds to the nearest integer with ties to even, so offsets of 2.5 and 3.5 show
            ' as 2 and 4; the panel only ever shows whole numbers.
            .PropertyXOffset = CInt(FilledShape.ShadowStyle.OffsetX)
            .PropertyYOffset = CInt(FilledShape.ShadowStyle.OffsetY)

        End With

    End Sub

    ''' <summary>
    ''' Applies every text property, the text itself included, to each selected node, so several
    ''' selected text nodes all receive the same text. Font color is kept in the node's
    ''' FillStyle.Color.
    ''' </summary>
    Private Sub ChangeTextTextProperties(ByVal texts As Syncfusion.Windows.Forms.Diagram.NodeCollection, ByVal newText As TextPropertiesControl.TextPropertiesClass)
        Dim i As Int32
        Dim t As Syncfusion.Windows.Forms.Diagram.TextNode

        For i = 0 To texts.Count - 1
            t = CType(texts(i), Syncfusion.Windows.Forms.Diagram.TextNode)

            With t

                .FontStyle.Bold = newText.Bold
                .FontStyle.Italic = newText.Italic
                .FontStyle.Underline = newText.Underline

                ' The row name sets VerticalAlignment and the column name sets
                ' HorizontalAlignment: Top or Left is Near, Middle or Center is Center, Bottom or
                ' Right is Far. For example, BottomCenter gives Center horizontally and Far
                ' vertically. A value that matches no case leaves alignment unchanged.
                Select Case newText.TextAlign

                    Case TextPropertiesControl.TextAlignValue.TopLeft
                        .HorizontalAlignment = StringAlignment.Near
                        .VerticalAlignment = StringAlignment.Near

                    Case TextPropertiesControl.TextAlignValue.TopCenter
                        .HorizontalAlignment = StringAlignment.Center
                        .VerticalAlignment = StringAlignment.Near

                    Case TextPropertiesControl.TextAlignValue.TopRight
                        .HorizontalAlignment = StringAlignment.Far
                        .VerticalAlignment = StringAlignment.Near

                    Case TextPropertiesControl.TextAlignValue.MiddleLeft
                        .HorizontalAlignment = StringAlignment.Near
                        .VerticalAlignment = StringAlignment.Center

                    Case TextPropertiesControl.TextAlignValue.MiddleCenter
                        .HorizontalAlignment = StringAlignment.Center
                        .VerticalAlignment = StringAlignment.Center

                    Case TextPropertiesControl.TextAlignValue.MiddleRight
                        .HorizontalAlignment = StringAlignment.Far
                        .VerticalAlignment = StringAlignment.Center

                    Case TextPropertiesControl.TextAlignValue.BottomLeft
                        .HorizontalAlignment = StringAlignment.Near
                        .VerticalAlignment = StringAlignment.Far

                    Case TextPropertiesControl.TextAlignValue.BottomCenter
                        .HorizontalAlignment = StringAlignment.Center
                        .VerticalAlignment = StringAlignment.Far

                    Case TextPropertiesControl.TextAlignValue.BottomRight
                        .HorizontalAlignment = StringAlignment.Far
                        .VerticalAlignment = StringAlignment.Far


                End Select

                .Text = newText.Text
                .FontStyle.Family = newText.FontFamily
                .FontStyle.PointSize = newText.FontSize

                .FillStyle.Color = newText.FontColor

            End With

        Next i

    End Sub

    ''' <summary>
    ''' Writes the background color and border settings to each selected node, casting each one to
    ''' TextNode.
    ''' </summary>
    Private Sub ChangeTextBackgroundProperties(ByVal texts As Syncfusion.Windows.Forms.Diagram.NodeCollection, ByVal newTextBackground As TextBackgroundPropertiesControl.TextBackgroundPropertiesClass)
        Dim i As Int32
        Dim t As Syncfusion.Windows.Forms.Diagram.TextNode

        For i = 0 To texts.Count - 1
            t = CType(texts(i), Syncfusion.Windows.Forms.Diagram.TextNode)

            With t

                .BackgroundStyle.Color = newTextBackground.BackgroundColor

                .BorderStyle.ShowBorder = newTextBackground.ShowBorder
                .BorderStyle.BorderColor = newTextBackground.BorderColor
                .BorderStyle.BorderWidth = newTextBackground.BorderThickness


            End With

        Next i


    End Sub

    ''' <summary>
    ''' Counterpart of the two text write methods: fills the Text and Text Background panels from
    ''' one node.
    ''' </summary>
    Private Sub ShowTextProperties(ByVal text As Syncfusion.Windows.Forms.Diagram.TextNode)

        With Me.TextPropertiesControl

            .PropertyBold = text.FontStyle.Bold
            .PropertyItalic = text.FontStyle.Italic
            .PropertyUnderline = text.FontStyle.Underline
            .SetPropertyTextAlign(text.HorizontalAlignment, text.VerticalAlignment)

            .PropertyText = text.Text

            .PropertyFontFamily = text.FontStyle.Family
            ' CInt rounds with ties to even, so a 10.5 point size shows as 10 and 11.5 shows as
            ' 12.
            .PropertyFontSize = CInt(text.FontStyle.PointSize)
            .PropertyFontColor = text.FillStyle.Color


        End With

        With Me.TextBackgroundPropertiesControl

            .PropertyBackgroundColor = text.BackgroundStyle.Color


            .PropertyShowBorder = text.BorderStyle.ShowBorder
            .PropertyBorderColor = text.BorderStyle.BorderColor
            .PropertyBorderThickness = text.BorderStyle.BorderWidth

        End With

    End Sub

    ''' <summary>
    ''' Sets only the outline width and color on each node, casting each one to Shape.
    ''' </summary>
    Private Sub ChangeUnFilledShapeStyleProperties(ByVal UnfilledShapes As Syncfusion.Windows.Forms.Diagram.NodeCollection, ByVal newStyle As UnfilledStylePropertiesControl.UnfilledStylePropertiesClass)
        Dim i As Int32
        Dim s As Syncfusion.Windows.Forms.Diagram.Shape

        For i = 0 To UnfilledShapes.Count - 1
            s = CType(UnfilledShapes(i), Syncfusion.Windows.Forms.Diagram.Shape)

            s.LineStyle.LineWidth = newStyle.OutlineThickness
            s.LineStyle.LineColor = newStyle.OutlineColor
        Next i


    End Sub

    ''' <summary>
    ''' Counterpart of the unfilled write: only the outline width and color are shown.
    ''' </summary>
    Private Sub ShowUnfilledShapeProperties(ByVal UnfilledShape As Syncfusion.Windows.Forms.Diagram.Shape)

        With Me.UnfilledStylePropertiesControl

            .PropertyOutlineThickness = UnfilledShape.LineStyle.LineWidth
            .PropertyOutlineColor = UnfilledShape.LineStyle.LineColor

        End With


    End Sub
#End Region


    ''' <summary>
    ''' Starting state: every tab is hidden except Card, the same tabs an empty selection shows.
    ''' </summary>
    Private Sub PropertiesControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim i As Int32


        For i = 0 To tbProperties.Tabs.Count - 1
            tbProperties.Tabs(i).Visible = False
        Next i

        tbProperties.Tabs("Card").Visible = True


    End Sub

    ''' <summary>
    ''' Shows only the Drawing Tip tab, brings it to the front and passes the tool name to the tip
    ''' panel; SelectedNodes is left as it was.
    ''' </summary>
    Public Sub ShowTipForDrawingTool(ByVal toolName As String)

        HideAllPropertyTabs()

        ' A mixed selection may have hidden the whole control.
        tbProperties.Visible = True
        tbProperties.Tabs("Drawing Tip").Visible = True
        tbProperties.Tabs("Drawing Tip").Selected = True

        DrawingTipControl.ShowTipForDrawingTool(toolName)

    End Sub



    ''' <summary>
    ''' Attaches the selection before relaying. Nodes receives the SelectedNodes reference itself,
    ''' not a copy, so a listener that keeps it sees later clears and refills.
    ''' </summary>
    Private Sub StylePropertiesControl_NodePropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Handles StylePropertiesControl.NodePropertyChanged

        e.Nodes = SelectedNodes
        RaiseEvent NodePropertyChanged(sender, e)

    End Sub


    ''' <summary>
    ''' Same relay as the style panel's, for shadow edits.
    ''' </summary>
    Private Sub ShadowPropertiesControl_NodePropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Handles ShadowPropertiesControl.NodePropertyChanged
        e.Nodes = SelectedNodes
        RaiseEvent NodePropertyChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Same relay, for outline edits.
    ''' </summary>
    Private Sub UnfilledStylePropertiesControl_NodePropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Handles UnfilledStylePropertiesControl.NodePropertyChanged
        e.Nodes = SelectedNodes
        RaiseEvent NodePropertyChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Same relay, for text edits.
    ''' </summary>
    Private Sub TextPropertiesControl_NodePropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Handles TextPropertiesControl.NodePropertyChanged
        e.Nodes = SelectedNodes
        RaiseEvent NodePropertyChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Same relay, for text background edits.
    ''' </summary>
    Private Sub TextBackgroundPropertiesControl_NodePropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Handles TextBackgroundPropertiesControl.NodePropertyChanged
        e.Nodes = SelectedNodes
        RaiseEvent NodePropertyChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Relayed with CardPropertiesControl as the sender.
    ''' </summary>
    Private Sub CardPropertiesControl_PageLayoutChanged(ByVal sender As Object, ByVal e As CardPropertiesControl.PageLayoutChangedEventArgs) Handles CardPropertiesControl.PageLayoutChanged
        RaiseEvent PageLayoutChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Forwards to the card panel's own page layout change.
    ''' </summary>
    Public Sub ChangePageLayout()
        CardPropertiesControl.ChangePageLayout()

    End Sub

    ''' <summary>
    ''' Replaces the card panel's list of predefined layouts.
    ''' </summary>
    Public Sub SetPredefinedPageLayouts(ByVal predefinedPageLayoutsToUse As PredefinedPageLayouts)
        Me.CardPropertiesControl.PredefinedPageLayouts = predefinedPageLayoutsToUse

    End Sub

    ''' <summary>
    ''' Passes the image on to the card panel's background preview.
    ''' </summary>
    Public Sub SetCardBackgroundPreview(ByVal imageToUse As Image)
        Me.CardPropertiesControl.SetCardBackgroundPreview(imageToUse)

    End Sub

End Class
