Partial Class TemplatesViewerControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents tvwTemplates As Infragistics.Win.UltraWinTree.UltraTree

    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox

    Friend WithEvents previewDiagram As Syncfusion.Windows.Forms.Diagram.Controls.Diagram

    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox

    Friend WithEvents toolTipManager As Infragistics.Win.UltraWinToolTip.UltraToolTipManager

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim UltraTreeColumnSet1 As Infragistics.Win.UltraWinTree.UltraTreeColumnSet = New Infragistics.Win.UltraWinTree.UltraTreeColumnSet
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(TemplatesViewerControl))
        Me.tvwTemplates = New Infragistics.Win.UltraWinTree.UltraTree
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.previewDiagram = New Syncfusion.Windows.Forms.Diagram.Controls.Diagram
        Me.toolTipManager = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        CType(Me.tvwTemplates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.previewDiagram.Model, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tvwTemplates
        '
        Me.tvwTemplates.ColumnSettings.RootColumnSet = UltraTreeColumnSet1
        Me.tvwTemplates.Location = New System.Drawing.Point(8, 8)
        Me.tvwTemplates.Name = "tvwTemplates"
        Me.tvwTemplates.Size = New System.Drawing.Size(144, 208)
        Me.tvwTemplates.TabIndex = 0
        '
        'UltraGroupBox1
        '
        Appearance1.AlphaLevel = CType(128, Short)
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(215, Byte), CType(215, Byte), CType(215, Byte))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGroupBox1.Appearance = Appearance1
        Me.UltraGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.SoftFlat2007
        Me.UltraGroupBox1.Controls.Add(Me.UltraGroupBox2)
        Me.UltraGroupBox1.Controls.Add(Me.tvwTemplates)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(520, 224)
        Me.UltraGroupBox1.SupportThemes = False
        Me.UltraGroupBox1.TabIndex = 1
        '
        'UltraGroupBox2
        '
        Appearance2.BackColor = System.Drawing.Color.White
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(215, Byte), CType(215, Byte), CType(215, Byte))
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGroupBox2.Appearance = Appearance2
        Me.UltraGroupBox2.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.SoftFlat2007
        Me.UltraGroupBox2.Controls.Add(Me.previewDiagram)
        Me.UltraGroupBox2.Location = New System.Drawing.Point(160, 8)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(352, 208)
        Me.UltraGroupBox2.SupportThemes = False
        Me.UltraGroupBox2.TabIndex = 2
        '
        'previewDiagram
        '
        Me.previewDiagram.AllowDrop = True
        Me.previewDiagram.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.previewDiagram.Controller.MaxHistory = 256
        Me.previewDiagram.HScroll = True
        Me.previewDiagram.LayoutManager = Nothing
        Me.previewDiagram.Location = New System.Drawing.Point(8, 8)
        Me.previewDiagram.Model.Height = 96.0!
        Me.previewDiagram.Model.LineBridgeSize = 0.1666667!
        Me.previewDiagram.Model.LineStyle.LineWidth = 0.02083333!
        Me.previewDiagram.Model.Name = "Model"
        Me.previewDiagram.Model.ShadowStyle.OffsetX = 5.999999!
        Me.previewDiagram.Model.ShadowStyle.OffsetY = 5.999999!
        Me.previewDiagram.Model.Width = 168.0!
        Me.previewDiagram.Name = "previewDiagram"
        Me.previewDiagram.Size = New System.Drawing.Size(336, 192)
        Me.previewDiagram.SmartSizeBox = False
        Me.previewDiagram.TabIndex = 1
        Me.previewDiagram.View.Grid.Color = System.Drawing.Color.LightGray
        Me.previewDiagram.View.Grid.DashOffset = 4.000001!
        Me.previewDiagram.View.Grid.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.previewDiagram.View.Grid.GridStyle = Syncfusion.Windows.Forms.Diagram.GridStyle.Lines
        Me.previewDiagram.View.Grid.Visible = False
        Me.previewDiagram.Visible = False
        Me.previewDiagram.VScroll = True
        '
        'toolTipManager
        '
        Me.toolTipManager.AutoPopDelay = 20000
        Me.toolTipManager.InitialDelay = 0
        '
        'TemplatesViewerControl
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Name = "TemplatesViewerControl"
        Me.Size = New System.Drawing.Size(520, 224)
        CType(Me.tvwTemplates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        CType(Me.previewDiagram.Model, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
