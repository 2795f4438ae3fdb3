Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.IO
Imports Syncfusion.Diagram.Base
Imports Syncfusion.Diagram.Manipulation
Imports Syncfusion.Diagram.Principles
Imports Syncfusion.Windows.Forms.Diagram.Controls
Imports Infragistics.Win.UltraWinToolTip


	''' <summary>
	''' Summary description for TemplatesViewerControl.
	''' </summary>
Public Class TemplatesViewerControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Class for passing information about which Template was changed to a TemplateSeletedEvent.
    ''' </summary>
    Public Class TemplateChangedEventArgs

        Private _templateFileName As String
        Public Property TemplateFileName() As String
            Get
                Return _templateFileName
            End Get
            Set(ByVal Value As String)
                _templateFileName = Value
            End Set
        End Property

        Public Sub New(ByVal templateFileName As String)
            Me.TemplateFileName = templateFileName
        End Sub
    End Class

    Public Event TemplateSelected(ByVal sender As Object, ByVal e As TemplateChangedEventArgs)

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Clears the treeview and re-populates it with whatever is in the template directory.
    ''' </summary>
    Public Sub RefreshTemplateList(ByVal parentDirectory As String)
        ' Clearing first lets this be called again without duplicating nodes.
        Me.tvwTemplates.Nodes.Clear()
        Dim template_dir As New DirectoryInfo(parentDirectory)
        Dim category_dirs() As DirectoryInfo = template_dir.GetDirectories
        For Each category_dir As DirectoryInfo In category_dirs
            Dim parentNode As Infragistics.Win.UltraWinTree.UltraTreeNode = Me.tvwTemplates.Nodes.Add(category_dir.Name, category_dir.Name)
            Dim templates_files() As FileInfo = category_dir.GetFiles
            For Each templateFile As FileInfo In templates_files
                If templateFile.Extension = ".abct" Then
                    ' The node key is the file's full path; selection loads the preview from it
                    ' and passes it on in TemplateSelected.
                    parentNode.Nodes.Add(templateFile.FullName, templateFile.Name)
                End If
            Next
        Next
        Me.tvwTemplates.ScrollBounds = Infragistics.Win.UltraWinTree.ScrollBounds.ScrollToLastItem
    End Sub

    Private Sub TemplatesViewerControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The design-time check keeps the designer from scanning its own startup folder. If the
        ' Templates folder is missing, GetDirectories throws DirectoryNotFoundException.
        If Not Me.DesignMode Then RefreshTemplateList(Application.StartupPath & "\" & "Templates\")
        Dim t As New UltraToolTipInfo
        t.ToolTipText = "These are just a few of the templates that are found in the full version. Order now to receive over 75 templates that you can use to make Business Cards in a few minutes."
        Me.toolTipManager.SetUltraToolTip(Me.tvwTemplates, t)
    End Sub

    Private Sub tvwTemplates_AfterSelect(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.SelectEventArgs) Handles tvwTemplates.AfterSelect
        ' Category folders are the root nodes and only template files have a parent, so picking a
        ' category, like a selection that has become empty, leaves the preview and the event untouched.
        If e.NewSelections.Count = 0 OrElse e.NewSelections.Item(0).Parent Is Nothing Then Return

        ' The designer starts the preview hidden until the first template is picked.
        Me.previewDiagram.Visible = True
        Me.previewDiagram.LoadBinary(e.NewSelections.Item(0).Key)
        Me.previewDiagram.View.Magnification = New System.Drawing.Size(100, 100)

        Me.previewDiagram.View.Grid.Visible = False
        Me.previewDiagram.HScroll = False
        Me.previewDiagram.VScroll = False
        Me.previewDiagram.Refresh()
        ' The model is set to match the preview control's 336 by 192 size.
        Me.previewDiagram.Model.Width = 336
        Me.previewDiagram.Model.Height = 192


        ' The sender passed on is the tree, not this control.
        RaiseEvent TemplateSelected(sender, New TemplateChangedEventArgs(e.NewSelections.Item(0).Key))
    End Sub
End Class
