Partial Class BusinessCardDesigner
	Inherits System.Windows.Forms.UserControl

	'UserControl overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	Friend WithEvents businessCardDiagram As BusinessCardDiagramClass

	Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox

	Friend WithEvents cmdShowRulers As Infragistics.Win.Misc.UltraButton
	Friend WithEvents cmdShowGrid As Infragistics.Win.Misc.UltraButton
	Friend WithEvents chkSnapToGrid As Infragistics.Win.UltraWinEditors.UltraCheckEditor
	Friend WithEvents lblFullVersionBenefit As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
	Friend WithEvents txtZoomLevel As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents cmdZoomActualSize As Infragistics.Win.Misc.UltraButton
	Friend WithEvents sbrZoom As Infragistics.Win.UltraWinScrollBar.UltraScrollBar
	Friend WithEvents cmdZoomIn As Infragistics.Win.Misc.UltraButton
	Friend WithEvents cmdZoomOut As Infragistics.Win.Misc.UltraButton
	Friend WithEvents chkHighQuality As Infragistics.Win.UltraWinEditors.UltraCheckEditor

	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(BusinessCardDesigner))
		Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim UltraScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook
		Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Me.businessCardDiagram = New BusinessCardDiagramClass
		Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
		Me.lblFullVersionBenefit = New Infragistics.Win.Misc.UltraLabel
		Me.chkHighQuality = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.chkSnapToGrid = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.cmdShowRulers = New Infragistics.Win.Misc.UltraButton
		Me.cmdShowGrid = New Infragistics.Win.Misc.UltraButton
		Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
		Me.txtZoomLevel = New Infragistics.Win.UltraWinEditors.UltraTextEditor
		Me.cmdZoomActualSize = New Infragistics.Win.Misc.UltraButton
		Me.sbrZoom = New Infragistics.Win.UltraWinScrollBar.UltraScrollBar
		Me.cmdZoomIn = New Infragistics.Win.Misc.UltraButton
		Me.cmdZoomOut = New Infragistics.Win.Misc.UltraButton
		CType(Me.businessCardDiagram.Model, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.UltraGroupBox1.SuspendLayout()
		CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.UltraGroupBox2.SuspendLayout()
		CType(Me.txtZoomLevel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'businessCardDiagram
		'
		Me.businessCardDiagram.AllowDrop = True
		Me.businessCardDiagram.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.businessCardDiagram.Controller.MaxHistory = 2048
		Me.businessCardDiagram.HScroll = True
		Me.businessCardDiagram.LayoutManager = Nothing
		Me.businessCardDiagram.Location = New System.Drawing.Point(0, 48)
		Me.businessCardDiagram.Model.Height = 1056
		CType(Me.businessCardDiagram.Model, BusinessCardVersion3.BusinessCardModelClass).ManufacturerName = Nothing
		Me.businessCardDiagram.Model.Name = "Model"
		CType(Me.businessCardDiagram.Model, BusinessCardVersion3.BusinessCardModelClass).Orientation = 0
		CType(Me.businessCardDiagram.Model, BusinessCardVersion3.BusinessCardModelClass).ProductSKU = Nothing
		Me.businessCardDiagram.Model.RenderingStyle.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
		Me.businessCardDiagram.Model.Width = 816
		Me.businessCardDiagram.Name = "businessCardDiagram"
		Me.businessCardDiagram.Size = New System.Drawing.Size(720, 264)
		Me.businessCardDiagram.SmartSizeBox = False
		Me.businessCardDiagram.TabIndex = 0
		Me.businessCardDiagram.Text = "Diagram1"
		Me.businessCardDiagram.View.Grid.Color = System.Drawing.Color.LightGray
		Me.businessCardDiagram.View.Grid.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
		Me.businessCardDiagram.VScroll = True
		'
		'UltraGroupBox1
		'
		Me.UltraGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Appearance4.AlphaLevel = CType(128, Short)
		Appearance4.BackColor = System.Drawing.Color.White
		Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
		Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		Me.UltraGroupBox1.Appearance = Appearance4
		Me.UltraGroupBox1.BackColor = System.Drawing.Color.Transparent
		Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Custom
		Me.UltraGroupBox1.Controls.Add(Me.lblFullVersionBenefit)
		Me.UltraGroupBox1.Controls.Add(Me.chkHighQuality)
		Me.UltraGroupBox1.Controls.Add(Me.chkSnapToGrid)
		Me.UltraGroupBox1.Controls.Add(Me.cmdShowRulers)
		Me.UltraGroupBox1.Controls.Add(Me.cmdShowGrid)
		Me.UltraGroupBox1.Location = New System.Drawing.Point(0, 0)
		Me.UltraGroupBox1.Name = "UltraGroupBox1"
		Me.UltraGroupBox1.Size = New System.Drawing.Size(720, 48)
		Me.UltraGroupBox1.SupportThemes = False
		Me.UltraGroupBox1.TabIndex = 1
		'
		'lblFullVersionBenefit
		'
		Me.lblFullVersionBenefit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Appearance7.ForeColor = System.Drawing.Color.DarkRed
		Appearance7.TextHAlign = Infragistics.Win.HAlign.Center
		Appearance7.TextVAlign = Infragistics.Win.VAlign.Middle
		Me.lblFullVersionBenefit.Appearance = Appearance7
		Me.lblFullVersionBenefit.Location = New System.Drawing.Point(136, 8)
		Me.lblFullVersionBenefit.Name = "lblFullVersionBenefit"
		Me.lblFullVersionBenefit.Size = New System.Drawing.Size(400, 40)
		Me.lblFullVersionBenefit.TabIndex = 7
		Me.lblFullVersionBenefit.Text = "The full version has hundreds of backgrounds and templates to help you create gre" & _
		"at looking Business Cards in a snap."
		Me.lblFullVersionBenefit.Visible = False
		'
		'chkHighQuality
		'
		Appearance8.FontData.Name = "Trebuchet MS"
		Me.chkHighQuality.Appearance = Appearance8
		Me.chkHighQuality.BackColor = System.Drawing.Color.Transparent
		Me.chkHighQuality.Checked = True
		Me.chkHighQuality.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkHighQuality.Location = New System.Drawing.Point(16, 16)
		Me.chkHighQuality.Name = "chkHighQuality"
		Me.chkHighQuality.Size = New System.Drawing.Size(112, 20)
		Me.chkHighQuality.TabIndex = 6
		Me.chkHighQuality.Text = "High Quality View"
		'
		'chkSnapToGrid
		'
		Me.chkSnapToGrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Appearance5.FontData.Name = "Trebuchet MS"
		Me.chkSnapToGrid.Appearance = Appearance5
		Me.chkSnapToGrid.BackColor = System.Drawing.Color.Transparent
		Me.chkSnapToGrid.Checked = True
		Me.chkSnapToGrid.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkSnapToGrid.Location = New System.Drawing.Point(624, 16)
		Me.chkSnapToGrid.Name = "chkSnapToGrid"
		Me.chkSnapToGrid.Size = New System.Drawing.Size(88, 20)
		Me.chkSnapToGrid.TabIndex = 5
		Me.chkSnapToGrid.Text = "Snap to Grid"
		'
		'cmdShowRulers
		'
		Me.cmdShowRulers.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Appearance6.Image = CType(resources.GetObject("Appearance5.Image"), Object)
		Appearance6.ImageHAlign = Infragistics.Win.HAlign.Center
		Appearance6.ImageVAlign = Infragistics.Win.VAlign.Middle
		Me.cmdShowRulers.Appearance = Appearance6
		Me.cmdShowRulers.BackColor = System.Drawing.Color.Transparent
		Me.cmdShowRulers.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
		Me.cmdShowRulers.ImageSize = New System.Drawing.Size(24, 24)
		Me.cmdShowRulers.Location = New System.Drawing.Point(544, 8)
		Me.cmdShowRulers.Name = "cmdShowRulers"
		Me.cmdShowRulers.ShowFocusRect = False
		Me.cmdShowRulers.Size = New System.Drawing.Size(32, 32)
		Me.cmdShowRulers.SupportThemes = False
		Me.cmdShowRulers.TabIndex = 3
		'
		'cmdShowGrid
		'
		Me.cmdShowGrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Appearance2.Image = CType(resources.GetObject("Appearance6.Image"), Object)
		Appearance2.ImageHAlign = Infragistics.Win.HAlign.Center
		Appearance2.ImageVAlign = Infragistics.Win.VAlign.Middle
		Me.cmdShowGrid.Appearance = Appearance2
		Me.cmdShowGrid.BackColor = System.Drawing.Color.Transparent
		Me.cmdShowGrid.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
		Me.cmdShowGrid.ImageSize = New System.Drawing.Size(24, 24)
		Me.cmdShowGrid.Location = New System.Drawing.Point(584, 8)
		Me.cmdShowGrid.Name = "cmdShowGrid"
		Me.cmdShowGrid.Size = New System.Drawing.Size(32, 32)
		Me.cmdShowGrid.SupportThemes = False
		Me.cmdShowGrid.TabIndex = 4
		'
		'UltraGroupBox2
		'
		Me.UltraGroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Appearance3.AlphaLevel = CType(128, Short)
		Appearance3.BackColor = System.Drawing.Color.White
		Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
		Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		Me.UltraGroupBox2.Appearance = Appearance3
		Me.UltraGroupBox2.BackColor = System.Drawing.Color.Transparent
		Me.UltraGroupBox2.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Custom
		Me.UltraGroupBox2.Controls.Add(Me.txtZoomLevel)
		Me.UltraGroupBox2.Controls.Add(Me.cmdZoomActualSize)
		Me.UltraGroupBox2.Controls.Add(Me.sbrZoom)
		Me.UltraGroupBox2.Controls.Add(Me.cmdZoomIn)
		Me.UltraGroupBox2.Controls.Add(Me.cmdZoomOut)
		Me.UltraGroupBox2.Location = New System.Drawing.Point(0, 312)
		Me.UltraGroupBox2.Name = "UltraGroupBox2"
		Me.UltraGroupBox2.Size = New System.Drawing.Size(720, 48)
		Me.UltraGroupBox2.SupportThemes = False
		Me.UltraGroupBox2.TabIndex = 6
		'
		'txtZoomLevel
		'
		Me.txtZoomLevel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Appearance1.FontData.Name = "Trebuchet MS"
		Appearance1.TextHAlign = Infragistics.Win.HAlign.Center
		Appearance1.TextVAlign = Infragistics.Win.VAlign.Middle
		Me.txtZoomLevel.Appearance = Appearance1
		Me.txtZoomLevel.Font = New System.Drawing.Font("Trebuchet MS", 8.0!)
		Me.txtZoomLevel.Location = New System.Drawing.Point(632, 12)
		Me.txtZoomLevel.Name = "txtZoomLevel"
		Me.txtZoomLevel.ReadOnly = True
		Me.txtZoomLevel.Size = New System.Drawing.Size(80, 21)
		Me.txtZoomLevel.TabIndex = 15
		Me.txtZoomLevel.Text = "100%"
		'
		'cmdZoomActualSize
		'
		Me.cmdZoomActualSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Appearance9.Image = CType(resources.GetObject("Appearance9.Image"), Object)
		Appearance9.ImageHAlign = Infragistics.Win.HAlign.Center
		Appearance9.ImageVAlign = Infragistics.Win.VAlign.Middle
		Me.cmdZoomActualSize.Appearance = Appearance9
		Me.cmdZoomActualSize.BackColor = System.Drawing.Color.Transparent
		Me.cmdZoomActualSize.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
		Me.cmdZoomActualSize.Location = New System.Drawing.Point(592, 12)
		Me.cmdZoomActualSize.Name = "cmdZoomActualSize"
		Me.cmdZoomActualSize.Size = New System.Drawing.Size(24, 24)
		Me.cmdZoomActualSize.SupportThemes = False
		Me.cmdZoomActualSize.TabIndex = 13
		'
		'sbrZoom
		'
		Me.sbrZoom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.sbrZoom.Location = New System.Drawing.Point(256, 12)
		Me.sbrZoom.Name = "sbrZoom"
		Me.sbrZoom.NonAutoSize = New System.Drawing.Size(272, 32)
		Me.sbrZoom.ScrollBarInfo.Enabled = True
		Me.sbrZoom.ScrollBarInfo.Maximum = 1500
		Me.sbrZoom.ScrollBarInfo.Minimum = 25
		UltraScrollBarLook1.ScrollBarArrowStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarArrowStyle.CurvedTriangleAtEnds
		Me.sbrZoom.ScrollBarInfo.ScrollBarLook = UltraScrollBarLook1
		Me.sbrZoom.ScrollBarInfo.SetFocusOnClick = True
		Me.sbrZoom.ScrollBarInfo.Value = 100
		Me.sbrZoom.Size = New System.Drawing.Size(288, 24)
		Me.sbrZoom.TabIndex = 14
		'
		'cmdZoomIn
		'
		Me.cmdZoomIn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Appearance10.Image = CType(resources.GetObject("Appearance10.Image"), Object)
		Appearance10.ImageHAlign = Infragistics.Win.HAlign.Center
		Appearance10.ImageVAlign = Infragistics.Win.VAlign.Middle
		Me.cmdZoomIn.Appearance = Appearance10
		Me.cmdZoomIn.BackColor = System.Drawing.Color.Transparent
		Me.cmdZoomIn.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
		Me.cmdZoomIn.Location = New System.Drawing.Point(544, 12)
		Me.cmdZoomIn.Name = "cmdZoomIn"
		Me.cmdZoomIn.Size = New System.Drawing.Size(32, 24)
		Me.cmdZoomIn.SupportThemes = False
		Me.cmdZoomIn.TabIndex = 11
		'
		'cmdZoomOut
		'
		Me.cmdZoomOut.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Appearance11.Image = CType(resources.GetObject("Appearance11.Image"), Object)
		Appearance11.ImageHAlign = Infragistics.Win.HAlign.Center
		Appearance11.ImageVAlign = Infragistics.Win.VAlign.Middle
		Me.cmdZoomOut.Appearance = Appearance11
		Me.cmdZoomOut.BackColor = System.Drawing.Color.Transparent
		Me.cmdZoomOut.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
		Me.cmdZoomOut.Location = New System.Drawing.Point(232, 12)
		Me.cmdZoomOut.Name = "cmdZoomOut"
		Me.cmdZoomOut.Size = New System.Drawing.Size(24, 24)
		Me.cmdZoomOut.SupportThemes = False
		Me.cmdZoomOut.TabIndex = 12
		'
		'BusinessCardDesigner
		'
		Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
		Me.Controls.Add(Me.UltraGroupBox1)
		Me.Controls.Add(Me.businessCardDiagram)
		Me.Controls.Add(Me.UltraGroupBox2)
		Me.Name = "BusinessCardDesigner"
		Me.Size = New System.Drawing.Size(720, 360)
		CType(Me.businessCardDiagram.Model, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.UltraGroupBox1.ResumeLayout(False)
		CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.UltraGroupBox2.ResumeLayout(False)
		CType(Me.txtZoomLevel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

End Class
