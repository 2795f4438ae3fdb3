Partial Class PropertiesControl
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents tpgStyle As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tbProperties As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents tpgShadow As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents StylePropertiesControl As BusinessCardVersion3.StylePropertiesControl
    Friend WithEvents ShadowPropertiesControl As BusinessCardVersion3.ShadowPropertiesControl
    Friend WithEvents tpgText As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tpgTextBackground As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents TextPropertiesControl As BusinessCardVersion3.TextPropertiesControl
    Friend WithEvents TextBackgroundPropertiesControl As BusinessCardVersion3.TextBackgroundPropertiesControl
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents CardPropertiesControl As BusinessCardVersion3.CardPropertiesControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UnfilledStylePropertiesControl As BusinessCardVersion3.UnfilledStylePropertiesControl
    Friend WithEvents DrawingTipControl As BusinessCardVersion3.DrawingTipControl

    Private components As System.ComponentModel.IContainer

    '''<summary>
    '''Required method for Designer support - do not modify 
    '''the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PropertiesControl))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Me.tpgStyle = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.StylePropertiesControl = New BusinessCardVersion3.StylePropertiesControl
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UnfilledStylePropertiesControl = New BusinessCardVersion3.UnfilledStylePropertiesControl
        Me.tpgShadow = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ShadowPropertiesControl = New BusinessCardVersion3.ShadowPropertiesControl
        Me.tpgText = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.TextPropertiesControl = New BusinessCardVersion3.TextPropertiesControl
        Me.tpgTextBackground = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.TextBackgroundPropertiesControl = New BusinessCardVersion3.TextBackgroundPropertiesControl
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.CardPropertiesControl = New BusinessCardVersion3.CardPropertiesControl
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.DrawingTipControl = New BusinessCardVersion3.DrawingTipControl
        Me.tbProperties = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.tpgStyle.SuspendLayout()
        Me.UltraTabPageControl3.SuspendLayout()
        Me.tpgShadow.SuspendLayout()
        Me.tpgText.SuspendLayout()
        Me.tpgTextBackground.SuspendLayout()
        Me.UltraTabPageControl1.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.tbProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbProperties.SuspendLayout()
        Me.SuspendLayout()
        '
        'tpgStyle
        '
        Me.tpgStyle.Controls.Add(Me.StylePropertiesControl)
        Me.tpgStyle.Location = New System.Drawing.Point(2, 24)
        Me.tpgStyle.Name = "tpgStyle"
        Me.tpgStyle.Size = New System.Drawing.Size(356, 198)
        '
        'StylePropertiesControl
        '
        Me.StylePropertiesControl.Location = New System.Drawing.Point(0, 16)
        Me.StylePropertiesControl.Name = "StylePropertiesControl"
        Me.StylePropertiesControl.PropertyFillStyle = BusinessCardVersion3.StylePropertiesControl.FillStyleValue.Undefined
        Me.StylePropertiesControl.PropertyFromColor = System.Drawing.Color.Empty
        Me.StylePropertiesControl.PropertyOutlineColor = System.Drawing.Color.Empty
        Me.StylePropertiesControl.PropertyOutlineThickness = 1.0!
        Me.StylePropertiesControl.PropertyToColor = System.Drawing.Color.Empty
        Me.StylePropertiesControl.PropertyTransparency = 0
        Me.StylePropertiesControl.Size = New System.Drawing.Size(360, 144)
        Me.StylePropertiesControl.TabIndex = 0
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.UnfilledStylePropertiesControl)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(356, 198)
        '
        'UnfilledStylePropertiesControl
        '
        Me.UnfilledStylePropertiesControl.BackgroundImage = CType(resources.GetObject("UnfilledStylePropertiesControl.BackgroundImage"), System.Drawing.Image)
        Me.UnfilledStylePropertiesControl.Location = New System.Drawing.Point(56, 72)
        Me.UnfilledStylePropertiesControl.Name = "UnfilledStylePropertiesControl"
        Me.UnfilledStylePropertiesControl.PropertyOutlineColor = System.Drawing.Color.White
        Me.UnfilledStylePropertiesControl.PropertyOutlineThickness = 1.0!
        Me.UnfilledStylePropertiesControl.Size = New System.Drawing.Size(256, 40)
        Me.UnfilledStylePropertiesControl.TabIndex = 0
        '
        'tpgShadow
        '
        Me.tpgShadow.Controls.Add(Me.ShadowPropertiesControl)
        Me.tpgShadow.Location = New System.Drawing.Point(-10000, -10000)
        Me.tpgShadow.Name = "tpgShadow"
        Me.tpgShadow.Size = New System.Drawing.Size(356, 198)
        '
        'ShadowPropertiesControl
        '
        Me.ShadowPropertiesControl.BackgroundImage = CType(resources.GetObject("ShadowPropertiesControl.BackgroundImage"), System.Drawing.Image)
        Me.ShadowPropertiesControl.Location = New System.Drawing.Point(40, 8)
        Me.ShadowPropertiesControl.Name = "ShadowPropertiesControl"
        Me.ShadowPropertiesControl.PropertyColor = System.Drawing.Color.Empty
        Me.ShadowPropertiesControl.PropertyShow = False
        Me.ShadowPropertiesControl.PropertyTransparency = 0
        Me.ShadowPropertiesControl.PropertyXOffset = 0.0!
        Me.ShadowPropertiesControl.PropertyYOffset = 0.0!
        Me.ShadowPropertiesControl.Size = New System.Drawing.Size(280, 176)
        Me.ShadowPropertiesControl.TabIndex = 0
        '
        'tpgText
        '
        Me.tpgText.Controls.Add(Me.TextPropertiesControl)
        Me.tpgText.Location = New System.Drawing.Point(-10000, -10000)
        Me.tpgText.Name = "tpgText"
        Me.tpgText.Size = New System.Drawing.Size(356, 198)
        '
        'TextPropertiesControl
        '
        Me.TextPropertiesControl.BackgroundImage = CType(resources.GetObject("TextPropertiesControl.BackgroundImage"), System.Drawing.Image)
        Me.TextPropertiesControl.Location = New System.Drawing.Point(40, 0)
        Me.TextPropertiesControl.Name = "TextPropertiesControl"
        Me.TextPropertiesControl.PropertyBold = False
        Me.TextPropertiesControl.PropertyFontColor = System.Drawing.Color.Empty
        Me.TextPropertiesControl.PropertyFontFamily = "Agency FB"
        Me.TextPropertiesControl.PropertyFontSize = 0.0!
        Me.TextPropertiesControl.PropertyItalic = False
        Me.TextPropertiesControl.PropertyText = Nothing
        Me.TextPropertiesControl.PropertyTextAlign = BusinessCardVersion3.TextPropertiesControl.TextAlignValue.TopLeft
        Me.TextPropertiesControl.PropertyUnderline = False
        Me.TextPropertiesControl.Size = New System.Drawing.Size(272, 216)
        Me.TextPropertiesControl.TabIndex = 0
        '
        'tpgTextBackground
        '
        Me.tpgTextBackground.Controls.Add(Me.TextBackgroundPropertiesControl)
        Me.tpgTextBackground.Location = New System.Drawing.Point(-10000, -10000)
        Me.tpgTextBackground.Name = "tpgTextBackground"
        Me.tpgTextBackground.Size = New System.Drawing.Size(356, 198)
        '
        'TextBackgroundPropertiesControl
        '
        Me.TextBackgroundPropertiesControl.BackgroundImage = CType(resources.GetObject("TextBackgroundPropertiesControl.BackgroundImage"), System.Drawing.Image)
        Me.TextBackgroundPropertiesControl.Location = New System.Drawing.Point(32, 40)
        Me.TextBackgroundPropertiesControl.Name = "TextBackgroundPropertiesControl"
        Me.TextBackgroundPropertiesControl.PropertyBackgroundColor = System.Drawing.Color.Empty
        Me.TextBackgroundPropertiesControl.PropertyBorderColor = System.Drawing.Color.Empty
        Me.TextBackgroundPropertiesControl.PropertyBorderThickness = 1
        Me.TextBackgroundPropertiesControl.PropertyShowBorder = False
        Me.TextBackgroundPropertiesControl.Size = New System.Drawing.Size(296, 104)
        Me.TextBackgroundPropertiesControl.TabIndex = 0
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.CardPropertiesControl)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(356, 198)
        '
        'CardPropertiesControl
        '
        Me.CardPropertiesControl.BackgroundImage = CType(resources.GetObject("CardPropertiesControl.BackgroundImage"), System.Drawing.Image)
        Me.CardPropertiesControl.Location = New System.Drawing.Point(32, 0)
        Me.CardPropertiesControl.Name = "CardPropertiesControl"
        Me.CardPropertiesControl.PredefinedPageLayouts = Nothing
        Me.CardPropertiesControl.PropertyProductCode = Nothing
        Me.CardPropertiesControl.PropertyProductDescription = Nothing
        Me.CardPropertiesControl.Size = New System.Drawing.Size(304, 200)
        Me.CardPropertiesControl.TabIndex = 0
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.DrawingTipControl)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(356, 198)
        '
        'DrawingTipControl
        '
        Me.DrawingTipControl.BackgroundImage = CType(resources.GetObject("DrawingTipControl.BackgroundImage"), System.Drawing.Image)
        Me.DrawingTipControl.Location = New System.Drawing.Point(48, 16)
        Me.DrawingTipControl.Name = "DrawingTipControl"
        Me.DrawingTipControl.Size = New System.Drawing.Size(272, 168)
        Me.DrawingTipControl.TabIndex = 0
        '
        'tbProperties
        '
        Me.tbProperties.BackColor = System.Drawing.SystemColors.Control
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.tbProperties.ClientAreaAppearance = Appearance1
        Me.tbProperties.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.tbProperties.Controls.Add(Me.tpgStyle)
        Me.tbProperties.Controls.Add(Me.tpgShadow)
        Me.tbProperties.Controls.Add(Me.tpgText)
        Me.tbProperties.Controls.Add(Me.tpgTextBackground)
        Me.tbProperties.Controls.Add(Me.UltraTabPageControl1)
        Me.tbProperties.Controls.Add(Me.UltraTabPageControl2)
        Me.tbProperties.Controls.Add(Me.UltraTabPageControl3)
        Me.tbProperties.Location = New System.Drawing.Point(0, 0)
        Me.tbProperties.Name = "tbProperties"
        Me.tbProperties.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.tbProperties.Size = New System.Drawing.Size(360, 224)
        Me.tbProperties.TabIndex = 0
        UltraTab1.Key = "Style"
        UltraTab1.TabPage = Me.tpgStyle
        UltraTab1.Text = "Style"
        UltraTab2.Key = "Unfilled Style"
        UltraTab2.TabPage = Me.UltraTabPageControl3
        UltraTab2.Text = "Style"
        UltraTab3.Key = "Shadow"
        UltraTab3.TabPage = Me.tpgShadow
        UltraTab3.Text = "Shadow"
        UltraTab4.Key = "Text"
        UltraTab4.TabPage = Me.tpgText
        UltraTab4.Text = "Text"
        UltraTab5.Key = "Text Background"
        UltraTab5.TabPage = Me.tpgTextBackground
        UltraTab5.Text = "Text Background"
        UltraTab6.Key = "Card"
        UltraTab6.TabPage = Me.UltraTabPageControl1
        UltraTab6.Text = "Card"
        UltraTab7.Key = "Drawing Tip"
        UltraTab7.TabPage = Me.UltraTabPageControl2
        UltraTab7.Text = "Drawing Tip"
        Me.tbProperties.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4, UltraTab5, UltraTab6, UltraTab7})
        Me.tbProperties.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Standard
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(356, 198)
        '
        'PropertiesControl
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.Controls.Add(Me.tbProperties)
        Me.Name = "PropertiesControl"
        Me.Size = New System.Drawing.Size(360, 224)
        Me.tpgStyle.ResumeLayout(False)
        Me.UltraTabPageControl3.ResumeLayout(False)
        Me.tpgShadow.ResumeLayout(False)
        Me.tpgText.ResumeLayout(False)
        Me.tpgTextBackground.ResumeLayout(False)
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.tbProperties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbProperties.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
