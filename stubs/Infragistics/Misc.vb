' Stand-in for Infragistics.Win.Printing, UltraWinStatusBar, UltraWinToolTip and
' UltraWinScrollBar: print document and preview, status bar with panels, tool tips and the
' scroll bar, each on the plain WinForms class nearest to it.
Imports System.ComponentModel

Namespace Infragistics.Win.Printing

    Public Class UltraPrintDocument
        Inherits System.Drawing.Printing.PrintDocument

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>
        ''' Mono's sheets (printed and previewed) take their size from the paper alone, and CUPS turns the
        ''' later pages of a job marked landscape once more: a landscape page is given as the paper turned.
        ''' </summary>
        Protected Overrides Sub OnQueryPageSettings(ByVal e As System.Drawing.Printing.QueryPageSettingsEventArgs)
            MyBase.OnQueryPageSettings(e)
            If e.PageSettings.Landscape Then
                e.PageSettings.PaperSize = New System.Drawing.Printing.PaperSize(e.PageSettings.PaperSize.PaperName, e.PageSettings.PaperSize.Height, e.PageSettings.PaperSize.Width)
                e.PageSettings.Landscape = False
            End If
        End Sub

        ''' <summary>
        ''' Mono's preview draws a page at the screen's dpi into a bitmap as many pixels wide as the paper is
        ''' hundredths of an inch; the page is scaled to fill it, as the printed sheet is filled.
        ''' </summary>
        Protected Overrides Sub OnPrintPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
            If PrintController IsNot Nothing AndAlso PrintController.IsPreview Then e.Graphics.ScaleTransform(100.0F / e.Graphics.DpiX, 100.0F / e.Graphics.DpiY)
            MyBase.OnPrintPage(e)
        End Sub

        ''' <summary>
        ''' Mono makes the printer's sheet from DefaultPageSettings before the first page and does not
        ''' resize it for the page settings that QueryPageSettings gives; they are asked first here.
        ''' </summary>
        Protected Overrides Sub OnBeginPrint(ByVal e As System.Drawing.Printing.PrintEventArgs)
            MyBase.OnBeginPrint(e)
            Dim page As System.Drawing.Printing.PageSettings = DirectCast(DefaultPageSettings.Clone(), System.Drawing.Printing.PageSettings)
            OnQueryPageSettings(New System.Drawing.Printing.QueryPageSettingsEventArgs(page))
            DefaultPageSettings.PaperSize = page.PaperSize
            DefaultPageSettings.Landscape = page.Landscape
        End Sub
    End Class

    Public Class PreviewSettings
        Private ReadOnly _owner As UltraPrintPreviewControl
        Friend Sub New(ByVal owner As UltraPrintPreviewControl)
            _owner = owner
        End Sub

        ''' <summary>1 is actual size.</summary>
        Public Property Zoom As Double
            Get
                Return _owner.Zoom
            End Get
            Set(ByVal value As Double)
                _owner.AutoZoom = False
                _owner.Zoom = value
            End Set
        End Property
    End Class

    Public Class UltraPrintPreviewControl
        Inherits PrintPreviewControl
        Implements ISupportInitialize

        Public ReadOnly Property Settings As PreviewSettings
        Public Property DisplayPreviewStatus As Boolean

        Public Sub New()
            Settings = New PreviewSettings(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' Mono's preview makes its pages while painting and leaves its own print controller on the
        ''' document, so a later Print would go into the preview; the document gets its controller back.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim document As System.Drawing.Printing.PrintDocument = Me.Document
            Dim controller As System.Drawing.Printing.PrintController = If(document Is Nothing, Nothing, document.PrintController)
            MyBase.OnPaint(e)
            If document IsNot Nothing Then document.PrintController = controller
        End Sub
    End Class

    Public Class UltraPrintPreviewDialog
        Inherits PrintPreviewDialog

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinStatusBar

    Public Enum PanelSizingMode
        [Default]
        Fixed
        Spring
    End Enum

    Public Class UltraStatusPanel
        Friend ReadOnly Label As New ToolStripStatusLabel With {.TextAlign = ContentAlignment.MiddleLeft}
        Public Property Key As String
        Public Property Appearance As Appearance

        Public Property Text As String
            Get
                Return Label.Text
            End Get
            Set(ByVal value As String)
                Label.Text = value
            End Set
        End Property

        Public Property SizingMode As PanelSizingMode
            Get
                Return If(Label.Spring, PanelSizingMode.Spring, PanelSizingMode.Default)
            End Get
            Set(ByVal value As PanelSizingMode)
                Label.Spring = (value = PanelSizingMode.Spring)
            End Set
        End Property
    End Class

    Public Class UltraStatusPanelsCollection
        Private ReadOnly _list As New List(Of UltraStatusPanel)
        Private ReadOnly _bar As UltraStatusBar

        Friend Sub New(ByVal bar As UltraStatusBar)
            _bar = bar
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraStatusPanel
            Get
                Return _list(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Public Sub AddRange(ByVal panels() As UltraStatusPanel)
            For Each p As UltraStatusPanel In panels
                _list.Add(p)
                _bar.Items.Add(p.Label)
            Next
        End Sub
    End Class

    Public Class UltraStatusBar
        Inherits StatusStrip

        Public ReadOnly Property Panels As UltraStatusPanelsCollection

        Public Sub New()
            Panels = New UltraStatusPanelsCollection(Me)
            SizingGrip = False
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinToolTip

    Public Class UltraToolTipInfo
        Public Property ToolTipText As String
    End Class

    ''' <summary>Shows the text of each control's tool tip info when the mouse rests on it.</summary>
    Public Class UltraToolTipManager
        Inherits Component

        Private ReadOnly _tip As New ToolTip

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property AutoPopDelay As Integer
            Get
                Return _tip.AutoPopDelay
            End Get
            Set(ByVal value As Integer)
                _tip.AutoPopDelay = value
            End Set
        End Property

        Public Property InitialDelay As Integer
            Get
                Return _tip.InitialDelay
            End Get
            Set(ByVal value As Integer)
                _tip.InitialDelay = value
            End Set
        End Property

        Public Sub SetUltraToolTip(ByVal control As Control, ByVal info As UltraToolTipInfo)
            _tip.SetToolTip(control, If(info Is Nothing, Nothing, info.ToolTipText))
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinScrollBar

    Public Enum ScrollBarArrowStyle
        [Default]
        None
        OppositeEnds
        NextAndPreviousButtons
        CurvedTriangleAtEnds
    End Enum

    Public Class ScrollBarLook
        Public Property ScrollBarArrowStyle As ScrollBarArrowStyle
    End Class

    ''' <summary>The range and value of the bar, as the designer sets them.</summary>
    Public Class ScrollBarInfo
        Private ReadOnly _bar As UltraScrollBar
        Friend Sub New(ByVal bar As UltraScrollBar)
            _bar = bar
        End Sub

        Public Property Enabled As Boolean
            Get
                Return _bar.Enabled
            End Get
            Set(ByVal value As Boolean)
                _bar.Enabled = value
            End Set
        End Property

        Public Property Minimum As Integer
            Get
                Return _bar.Minimum
            End Get
            Set(ByVal value As Integer)
                _bar.Minimum = value
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return _bar.Maximum
            End Get
            Set(ByVal value As Integer)
                _bar.Maximum = value
            End Set
        End Property

        Public Property Value As Integer
            Get
                Return _bar.Value
            End Get
            Set(ByVal value As Integer)
                _bar.Value = value
            End Set
        End Property

        Public Property ScrollBarLook As ScrollBarLook
        Public Property SetFocusOnClick As Boolean
    End Class

    Public Class UltraScrollBar
        Inherits HScrollBar

        Public ReadOnly Property ScrollBarInfo As ScrollBarInfo
        Public Property NonAutoSize As Size

        Public Sub New()
            ScrollBarInfo = New ScrollBarInfo(Me)
            ' A large change of 1 lets the value reach Maximum.
            LargeChange = 1
            SmallChange = 1
        End Sub
    End Class

End Namespace
