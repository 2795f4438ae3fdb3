Partial Class ToolboxControl
    Inherits System.Windows.Forms.UserControl

    'Control overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ebrTools As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents imlToolIconsLarge As System.Windows.Forms.ImageList
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ToolboxControl))
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.ebrTools = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Me.imlToolIconsLarge = New System.Windows.Forms.ImageList(Me.components)
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        CType(Me.ebrTools, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ebrTools
        '
        Me.ebrTools.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right
        Appearance1.BackColor = System.Drawing.Color.Gainsboro
        Appearance1.BackColor2 = System.Drawing.Color.Gainsboro
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance1.ForeColor = System.Drawing.Color.Black
        Me.ebrTools.Appearance = Appearance1
        Me.ebrTools.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.ebrTools.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainerShadow
        Me.ebrTools.ImageListLarge = Me.imlToolIconsLarge
        Me.ebrTools.ImageSizeLarge = New System.Drawing.Size(48, 48)
        Appearance2.BackColor = System.Drawing.Color.Gainsboro
        Appearance2.BackColor2 = System.Drawing.Color.Gainsboro
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Me.ebrTools.ItemSettings.AppearancesLarge.Appearance = Appearance2
        Me.ebrTools.Location = New System.Drawing.Point(8, 8)
        Me.ebrTools.Name = "ebrTools"
        Me.ebrTools.Size = New System.Drawing.Size(160, 448)
        Me.ebrTools.TabIndex = 0
        '
        'imlToolIconsLarge
        '
        Me.imlToolIconsLarge.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlToolIconsLarge.ImageSize = New System.Drawing.Size(48, 48)
        Me.imlToolIconsLarge.ImageStream = CType(resources.GetObject("imlToolIconsLarge.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolIconsLarge.TransparentColor = System.Drawing.Color.Transparent
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right
        Appearance3.AlphaLevel = CType(128, Short)
        Appearance3.BackColor = System.Drawing.Color.White
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(215, Byte), CType(215, Byte), CType(215, Byte))
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Me.UltraGroupBox1.Appearance = Appearance3
        Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSoft
        Me.UltraGroupBox1.Controls.Add(Me.ebrTools)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(176, 464)
        Me.UltraGroupBox1.SupportThemes = False
        Me.UltraGroupBox1.TabIndex = 1
        '
        'ToolboxControl
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Name = "ToolboxControl"
        Me.Size = New System.Drawing.Size(176, 464)
        CType(Me.ebrTools, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
