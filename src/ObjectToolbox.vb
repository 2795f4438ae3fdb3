' Wraps three child controls and re-raises their events unchanged, so a host form can subscribe to
' one toolbox object instead of each inner control. Each handler passes along the child's own
' sender and event arguments, so subscribers see the inner control as sender rather than this
' toolbox.
Partial Public Class ObjectToolbox
    Inherits System.Windows.Forms.UserControl
    Public Event ShapeDoubleClicked(ByVal sender As Object, ByVal e As SymbolPaletteControl.ShapeDoubleClickedEventArgs)
    Public Event InformationNodeDoubleClicked(ByVal sender As Object, ByVal e As PersonalInformationControl.InformationNodeDoubleClickedEventArgs)
    Public Event ToolClicked(ByVal sender As Object, ByVal e As ToolboxControl.ToolClickEventArgs)

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub ToolboxControl_ToolClicked(ByVal sender As System.Object, ByVal e As BusinessCardVersion3.ToolboxControl.ToolClickEventArgs) Handles ToolboxControl.ToolClicked
        ' RaiseEvent runs synchronously, so every host handler finishes before the child control's
        ' own event call returns.
        RaiseEvent ToolClicked(sender, e)
    End Sub
#Region "Symbol Palette Events"
    Private Sub SymbolPaletteControl_ShapeDoubleClicked(ByVal sender As Object, ByVal e As BusinessCardVersion3.SymbolPaletteControl.ShapeDoubleClickedEventArgs) Handles SymbolPaletteControl.ShapeDoubleClicked
        RaiseEvent ShapeDoubleClicked(sender, e)
    End Sub
#End Region

#Region " PersonalInformationControl Events"
    Private Sub PersonalInformationControl_InformationNodeDoubleClicked(ByVal sender As Object, ByVal e As BusinessCardVersion3.PersonalInformationControl.InformationNodeDoubleClickedEventArgs) Handles PersonalInformationControl.InformationNodeDoubleClicked
        RaiseEvent InformationNodeDoubleClicked(sender, e)
    End Sub
#End Region
End Class
