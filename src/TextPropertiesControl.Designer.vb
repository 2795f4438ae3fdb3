Partial Class TextPropertiesControl
	Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    'UserControl overrides dispose to clean up the component list.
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
    Friend WithEvents chkBold As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkItalic As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkUnderline As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtFontSize As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtText As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cpkColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents cmdTopCenter As Infragistics.Win.Misc.UltraButton
    Friend WithEvents imlProgramIconsSmall As System.Windows.Forms.ImageList
    Friend WithEvents cmdTopLeft As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdMiddleLeft As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdTopRight As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdMiddleRight As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdBottomRight As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdBottomCenter As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdMiddleCenter As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdBottomLeft As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents fneFontName As FontComboBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(TextPropertiesControl))
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.fneFontName = New FontComboBox
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.cmdBottomLeft = New Infragistics.Win.Misc.UltraButton
        Me.imlProgramIconsSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdMiddleCenter = New Infragistics.Win.Misc.UltraButton
        Me.cmdBottomCenter = New Infragistics.Win.Misc.UltraButton
        Me.cmdBottomRight = New Infragistics.Win.Misc.UltraButton
        Me.cmdMiddleRight = New Infragistics.Win.Misc.UltraButton
        Me.cmdTopRight = New Infragistics.Win.Misc.UltraButton
        Me.cmdMiddleLeft = New Infragistics.Win.Misc.UltraButton
        Me.cmdTopLeft = New Infragistics.Win.Misc.UltraButton
        Me.cmdTopCenter = New Infragistics.Win.Misc.UltraButton
        Me.cpkColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.txtText = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.txtFontSize = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.chkUnderline = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkItalic = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkBold = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.cpkColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraGroupBox1
        '
        Appearance3.AlphaLevel = CType(128, Short)
        Appearance3.BackColor = System.Drawing.Color.White
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(215, Byte), CType(215, Byte), CType(215, Byte))
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGroupBox1.Appearance = Appearance3
        Me.UltraGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox1.BorderStyle = CType(11, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Me.UltraGroupBox1.Controls.Add(Me.fneFontName)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel5)
        Me.UltraGroupBox1.Controls.Add(Me.cmdBottomLeft)
        Me.UltraGroupBox1.Controls.Add(Me.cmdMiddleCenter)
        Me.UltraGroupBox1.Controls.Add(Me.cmdBottomCenter)
        Me.UltraGroupBox1.Controls.Add(Me.cmdBottomRight)
        Me.UltraGroupBox1.Controls.Add(Me.cmdMiddleRight)
        Me.UltraGroupBox1.Controls.Add(Me.cmdTopRight)
        Me.UltraGroupBox1.Controls.Add(Me.cmdMiddleLeft)
        Me.UltraGroupBox1.Controls.Add(Me.cmdTopLeft)
        Me.UltraGroupBox1.Controls.Add(Me.cmdTopCenter)
        Me.UltraGroupBox1.Controls.Add(Me.cpkColor)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel4)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel3)
        Me.UltraGroupBox1.Controls.Add(Me.txtText)
        Me.UltraGroupBox1.Controls.Add(Me.txtFontSize)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel2)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel1)
        Me.UltraGroupBox1.Controls.Add(Me.chkUnderline)
        Me.UltraGroupBox1.Controls.Add(Me.chkItalic)
        Me.UltraGroupBox1.Controls.Add(Me.chkBold)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(272, 200)
        Me.UltraGroupBox1.SupportThemes = False
        Me.UltraGroupBox1.TabIndex = 0
        '
        'fneFontName
        '
        Me.fneFontName.FontName = ""
        Me.fneFontName.Location = New System.Drawing.Point(80, 104)
        Me.fneFontName.Name = "fneFontName"
        Me.fneFontName.Size = New System.Drawing.Size(184, 21)
        Me.fneFontName.TabIndex = 33
        '
        'UltraLabel5
        '
        Appearance4.FontData.Name = "Trebuchet MS"
        Appearance4.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance4.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel5.Appearance = Appearance4
        Me.UltraLabel5.Location = New System.Drawing.Point(16, 40)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(56, 32)
        Me.UltraLabel5.TabIndex = 32
        Me.UltraLabel5.Text = "Text Alignment"
        '
        'cmdBottomLeft
        '
        Appearance5.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance5.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.cmdBottomLeft.Appearance = Appearance5
        Me.cmdBottomLeft.ImageList = Me.imlProgramIconsSmall
        Me.cmdBottomLeft.Location = New System.Drawing.Point(80, 72)
        Me.cmdBottomLeft.Name = "cmdBottomLeft"
        Me.cmdBottomLeft.Size = New System.Drawing.Size(30, 30)
        Me.cmdBottomLeft.TabIndex = 31
        '
        'imlProgramIconsSmall
        '
        Me.imlProgramIconsSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlProgramIconsSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlProgramIconsSmall.ImageStream = CType(resources.GetObject("imlProgramIconsSmall.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlProgramIconsSmall.TransparentColor = System.Drawing.Color.Magenta
        '
        'cmdMiddleCenter
        '
        Appearance6.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance6.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.cmdMiddleCenter.Appearance = Appearance6
        Me.cmdMiddleCenter.ImageList = Me.imlProgramIconsSmall
        Me.cmdMiddleCenter.Location = New System.Drawing.Point(112, 40)
        Me.cmdMiddleCenter.Name = "cmdMiddleCenter"
        Me.cmdMiddleCenter.Size = New System.Drawing.Size(30, 30)
        Me.cmdMiddleCenter.TabIndex = 30
        '
        'cmdBottomCenter
        '
        Appearance7.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance7.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.cmdBottomCenter.Appearance = Appearance7
        Me.cmdBottomCenter.ImageList = Me.imlProgramIconsSmall
        Me.cmdBottomCenter.Location = New System.Drawing.Point(112, 72)
        Me.cmdBottomCenter.Name = "cmdBottomCenter"
        Me.cmdBottomCenter.Size = New System.Drawing.Size(30, 30)
        Me.cmdBottomCenter.TabIndex = 29
        '
        'cmdBottomRight
        '
        Appearance8.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance8.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.cmdBottomRight.Appearance = Appearance8
        Me.cmdBottomRight.ImageList = Me.imlProgramIconsSmall
        Me.cmdBottomRight.Location = New System.Drawing.Point(144, 72)
        Me.cmdBottomRight.Name = "cmdBottomRight"
        Me.cmdBottomRight.Size = New System.Drawing.Size(30, 30)
        Me.cmdBottomRight.TabIndex = 28
        '
        'cmdMiddleRight
        '
        Appearance9.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance9.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.cmdMiddleRight.Appearance = Appearance9
        Me.cmdMiddleRight.ImageList = Me.imlProgramIconsSmall
        Me.cmdMiddleRight.Location = New System.Drawing.Point(144, 40)
        Me.cmdMiddleRight.Name = "cmdMiddleRight"
        Me.cmdMiddleRight.Size = New System.Drawing.Size(30, 30)
        Me.cmdMiddleRight.TabIndex = 27
        '
        'cmdTopRight
        '
        Appearance10.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance10.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.cmdTopRight.Appearance = Appearance10
        Me.cmdTopRight.ImageList = Me.imlProgramIconsSmall
        Me.cmdTopRight.Location = New System.Drawing.Point(144, 8)
        Me.cmdTopRight.Name = "cmdTopRight"
        Me.cmdTopRight.Size = New System.Drawing.Size(30, 30)
        Me.cmdTopRight.TabIndex = 26
        '
        'cmdMiddleLeft
        '
        Appearance11.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance11.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.cmdMiddleLeft.Appearance = Appearance11
        Me.cmdMiddleLeft.ImageList = Me.imlProgramIconsSmall
        Me.cmdMiddleLeft.Location = New System.Drawing.Point(80, 40)
        Me.cmdMiddleLeft.Name = "cmdMiddleLeft"
        Me.cmdMiddleLeft.Size = New System.Drawing.Size(30, 30)
        Me.cmdMiddleLeft.TabIndex = 25
        '
        'cmdTopLeft
        '
        Appearance12.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance12.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.cmdTopLeft.Appearance = Appearance12
        Me.cmdTopLeft.ImageList = Me.imlProgramIconsSmall
        Me.cmdTopLeft.Location = New System.Drawing.Point(80, 8)
        Me.cmdTopLeft.Name = "cmdTopLeft"
        Me.cmdTopLeft.Size = New System.Drawing.Size(30, 30)
        Me.cmdTopLeft.TabIndex = 24
        '
        'cmdTopCenter
        '
        Appearance13.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance13.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.cmdTopCenter.Appearance = Appearance13
        Me.cmdTopCenter.ImageList = Me.imlProgramIconsSmall
        Me.cmdTopCenter.Location = New System.Drawing.Point(112, 8)
        Me.cmdTopCenter.Name = "cmdTopCenter"
        Me.cmdTopCenter.Size = New System.Drawing.Size(30, 30)
        Me.cmdTopCenter.TabIndex = 23
        '
        'cpkColor
        '
        Me.cpkColor.Color = System.Drawing.Color.Empty
        Me.cpkColor.Location = New System.Drawing.Point(216, 136)
        Me.cpkColor.Name = "cpkColor"
        Me.cpkColor.Size = New System.Drawing.Size(48, 21)
        Me.cpkColor.TabIndex = 22
        '
        'UltraLabel4
        '
        Appearance14.FontData.Name = "Trebuchet MS"
        Appearance14.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance14.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel4.Appearance = Appearance14
        Me.UltraLabel4.Location = New System.Drawing.Point(176, 136)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(32, 24)
        Me.UltraLabel4.TabIndex = 21
        Me.UltraLabel4.Text = "Color"
        '
        'UltraLabel3
        '
        Appearance15.FontData.Name = "Trebuchet MS"
        Appearance15.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance15.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel3.Appearance = Appearance15
        Me.UltraLabel3.Location = New System.Drawing.Point(8, 168)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(64, 24)
        Me.UltraLabel3.TabIndex = 20
        Me.UltraLabel3.Text = "Text"
        '
        'txtText
        '
        Me.txtText.Location = New System.Drawing.Point(80, 168)
        Me.txtText.Name = "txtText"
        Me.txtText.Size = New System.Drawing.Size(184, 21)
        Me.txtText.TabIndex = 19
        '
        'txtFontSize
        '
        Appearance16.FontData.Name = "Trebuchet MS"
        Me.txtFontSize.Appearance = Appearance16
        Me.txtFontSize.Location = New System.Drawing.Point(80, 136)
        Me.txtFontSize.Name = "txtFontSize"
        Me.txtFontSize.Size = New System.Drawing.Size(64, 22)
        Me.txtFontSize.TabIndex = 18
        '
        'UltraLabel2
        '
        Appearance1.FontData.Name = "Trebuchet MS"
        Appearance1.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance1.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel2.Appearance = Appearance1
        Me.UltraLabel2.Location = New System.Drawing.Point(8, 136)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(64, 24)
        Me.UltraLabel2.TabIndex = 17
        Me.UltraLabel2.Text = "Font Size"
        '
        'UltraLabel1
        '
        Appearance2.FontData.Name = "Trebuchet MS"
        Appearance2.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance2.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel1.Appearance = Appearance2
        Me.UltraLabel1.Location = New System.Drawing.Point(8, 104)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(64, 24)
        Me.UltraLabel1.TabIndex = 16
        Me.UltraLabel1.Text = "Font Name"
        '
        'chkUnderline
        '
        Appearance17.Image = CType(resources.GetObject("Appearance17.Image"), Object)
        Appearance17.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance17.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.chkUnderline.Appearance = Appearance17
        Me.chkUnderline.BackColor = System.Drawing.Color.Transparent
        Appearance18.Image = CType(resources.GetObject("Appearance18.Image"), Object)
        Me.chkUnderline.CheckedAppearance = Appearance18
        Me.chkUnderline.Location = New System.Drawing.Point(200, 80)
        Me.chkUnderline.Name = "chkUnderline"
        Me.chkUnderline.Size = New System.Drawing.Size(40, 20)
        Me.chkUnderline.TabIndex = 13
        '
        'chkItalic
        '
        Appearance19.Image = CType(resources.GetObject("Appearance19.Image"), Object)
        Appearance19.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance19.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.chkItalic.Appearance = Appearance19
        Me.chkItalic.BackColor = System.Drawing.Color.Transparent
        Appearance20.Image = CType(resources.GetObject("Appearance20.Image"), Object)
        Me.chkItalic.CheckedAppearance = Appearance20
        Me.chkItalic.Location = New System.Drawing.Point(200, 48)
        Me.chkItalic.Name = "chkItalic"
        Me.chkItalic.Size = New System.Drawing.Size(40, 20)
        Me.chkItalic.TabIndex = 12
        '
        'chkBold
        '
        Appearance21.Image = CType(resources.GetObject("Appearance21.Image"), Object)
        Appearance21.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance21.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.chkBold.Appearance = Appearance21
        Me.chkBold.BackColor = System.Drawing.Color.Transparent
        Appearance22.Image = CType(resources.GetObject("Appearance22.Image"), Object)
        Me.chkBold.CheckedAppearance = Appearance22
        Me.chkBold.Location = New System.Drawing.Point(200, 16)
        Me.chkBold.Name = "chkBold"
        Me.chkBold.Size = New System.Drawing.Size(40, 20)
        Me.chkBold.TabIndex = 11
        '
        'TextPropertiesControl
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Name = "TextPropertiesControl"
        Me.Size = New System.Drawing.Size(272, 200)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        CType(Me.cpkColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
