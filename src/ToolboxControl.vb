' A user control that fills an explorer bar with one Tools group of ten drawing tools and
' re-raises item clicks as its own ToolClicked event. The event carries the clicked item's key,
' such as "LineTool". The load handler builds the list once, and the click handler only forwards
' keys, so listeners decide what each tool does.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System

Public Class ToolboxControl
    Inherits System.Windows.Forms.UserControl

#Region " Event "

    ''' <summary>
    ''' The sender passed with this event is the explorer bar that was clicked, not this control.
    ''' </summary>
    Public Event ToolClicked(ByVal sender As Object, ByVal e As ToolClickEventArgs)

#End Region

#Region " Constructor "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region " Classes "

    ''' <summary>
    ''' Carries the key string of the clicked item, which is the first argument given to Items.Add
    ''' in the load handler.
    ''' </summary>
    Public Class ToolClickEventArgs
        Inherits EventArgs

#Region " Constructor "

        Public Sub New(ByVal newToolName As String)
            ToolName = newToolName
        End Sub

#End Region

#Region " Properties "

        Public Property ToolName() As String

#End Region

    End Class

#End Region

#Region " Event Handlers "

    Private Sub ToolboxControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The group is added at load time and is then reached as Groups(0), so this assumes the
        ' bar starts with no groups.
        ebrTools.Groups.Add("Tools", "Tools")

        ebrTools.Groups(0).Items.Add("TextTool", "Text")
        ' Each Image value is set through Items(n), where n is the item's position in the add
        ' order, so inserting or reordering an item means renumbering every later index.
        ebrTools.Groups(0).Items(0).Settings.AppearancesLarge.Appearance.Image = 9

        ebrTools.Groups(0).Items.Add("BitmapTool", "Picture")
        ebrTools.Groups(0).Items(1).Settings.AppearancesLarge.Appearance.Image = 10

        ebrTools.Groups(0).Items.Add("LineTool", "Line")
        ebrTools.Groups(0).Items(2).Settings.AppearancesLarge.Appearance.Image = 1

        ebrTools.Groups(0).Items.Add("PolyLineTool", "PolyLine")
        ebrTools.Groups(0).Items(3).Settings.AppearancesLarge.Appearance.Image = 2

        ebrTools.Groups(0).Items.Add("RectangleTool", "Rectangle")
        ebrTools.Groups(0).Items(4).Settings.AppearancesLarge.Appearance.Image = 3

        ebrTools.Groups(0).Items.Add("RoundRectTool", "Rounded Rectangle")
        ebrTools.Groups(0).Items(5).Settings.AppearancesLarge.Appearance.Image = 4

        ebrTools.Groups(0).Items.Add("EllipseTool", "Ellipse")
        ebrTools.Groups(0).Items(6).Settings.AppearancesLarge.Appearance.Image = 11

        ebrTools.Groups(0).Items.Add("PolygonTool", "Polygon")
        ebrTools.Groups(0).Items(7).Settings.AppearancesLarge.Appearance.Image = 5

        ebrTools.Groups(0).Items.Add("CurveTool", "Curve")
        ebrTools.Groups(0).Items(8).Settings.AppearancesLarge.Appearance.Image = 6

        ebrTools.Groups(0).Items.Add("ArcTool", "Arc")
        ebrTools.Groups(0).Items(9).Settings.AppearancesLarge.Appearance.Image = 8
    End Sub

    Private Sub ebrTools_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles ebrTools.ItemClick
        ' e.Item.Key is passed through unchanged, so renaming a key in the load handler changes
        ' what listeners receive.
        RaiseEvent ToolClicked(sender, New ToolClickEventArgs(e.Item.Key))
    End Sub

#End Region

End Class
