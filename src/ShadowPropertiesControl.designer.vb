Partial Class ShadowPropertiesControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents chkShowShadow As Infragistics.Win.UltraWinEditors.UltraCheckEditor

    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cpkShadowColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents sbrTransparency As Infragistics.Win.UltraWinScrollBar.UltraScrollBar
    Friend WithEvents txtXOffset As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtYOffset As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ShadowPropertiesControl))
        Me.chkShowShadow = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.txtYOffset = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.txtXOffset = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.sbrTransparency = New Infragistics.Win.UltraWinScrollBar.UltraScrollBar
        Me.cpkShadowColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.txtYOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtXOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cpkShadowColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkShowShadow
        '
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Trebuchet MS"
        Me.chkShowShadow.Appearance = Appearance1
        Me.chkShowShadow.BackColor = System.Drawing.Color.Transparent
        Me.chkShowShadow.Location = New System.Drawing.Point(16, 8)
        Me.chkShowShadow.Name = "chkShowShadow"
        Me.chkShowShadow.TabIndex = 0
        Me.chkShowShadow.Text = "Show Shadow"
        '
        'UltraGroupBox1
        '
        Appearance2.AlphaLevel = CType(128, Short)
        Appearance2.BackColor = System.Drawing.Color.White
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGroupBox1.Appearance = Appearance2
        Me.UltraGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.ImageButton
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel6)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel5)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel4)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel3)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel2)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel1)
        Me.UltraGroupBox1.Controls.Add(Me.txtYOffset)
        Me.UltraGroupBox1.Controls.Add(Me.txtXOffset)
        Me.UltraGroupBox1.Controls.Add(Me.sbrTransparency)
        Me.UltraGroupBox1.Controls.Add(Me.cpkShadowColor)
        Me.UltraGroupBox1.Controls.Add(Me.chkShowShadow)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(280, 176)
        Me.UltraGroupBox1.SupportThemes = False
        Me.UltraGroupBox1.TabIndex = 1
        '
        'UltraLabel4
        '
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Trebuchet MS"
        Appearance3.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance3.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel4.Appearance = Appearance3
        Me.UltraLabel4.Location = New System.Drawing.Point(168, 72)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(48, 23)
        Me.UltraLabel4.TabIndex = 8
        Me.UltraLabel4.Text = "Y Offset"
        '
        'UltraLabel3
        '
        Appearance4.FontData.BoldAsString = "True"
        Appearance4.FontData.Name = "Trebuchet MS"
        Appearance4.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance4.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel3.Appearance = Appearance4
        Me.UltraLabel3.Location = New System.Drawing.Point(48, 72)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(48, 23)
        Me.UltraLabel3.TabIndex = 7
        Me.UltraLabel3.Text = "X Offset"
        '
        'UltraLabel2
        '
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.FontData.Name = "Trebuchet MS"
        Appearance5.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance5.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel2.Appearance = Appearance5
        Me.UltraLabel2.Location = New System.Drawing.Point(24, 144)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(80, 23)
        Me.UltraLabel2.TabIndex = 6
        Me.UltraLabel2.Text = "Transparency"
        '
        'UltraLabel1
        '
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.FontData.Name = "Trebuchet MS"
        Appearance6.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance6.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel1.Appearance = Appearance6
        Me.UltraLabel1.Location = New System.Drawing.Point(64, 40)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(32, 23)
        Me.UltraLabel1.TabIndex = 5
        Me.UltraLabel1.Text = "Color"
        '
        'txtYOffset
        '
        Appearance7.FontData.Name = "Trebuchet MS"
        Me.txtYOffset.Appearance = Appearance7
        Me.txtYOffset.Location = New System.Drawing.Point(224, 72)
        Me.txtYOffset.Name = "txtYOffset"
        Me.txtYOffset.Size = New System.Drawing.Size(48, 22)
        Me.txtYOffset.TabIndex = 4
        '
        'txtXOffset
        '
        Appearance9.FontData.Name = "Trebuchet MS"
        Me.txtXOffset.Appearance = Appearance9
        Me.txtXOffset.Location = New System.Drawing.Point(104, 72)
        Me.txtXOffset.Name = "txtXOffset"
        Me.txtXOffset.Size = New System.Drawing.Size(48, 22)
        Me.txtXOffset.TabIndex = 3
        '
        'sbrTransparency
        '
        Me.sbrTransparency.Location = New System.Drawing.Point(120, 144)
        Me.sbrTransparency.Name = "sbrTransparency"
        Me.sbrTransparency.NonAutoSize = New System.Drawing.Size(80, 17)
        Me.sbrTransparency.ScrollBarInfo.Enabled = True
        Me.sbrTransparency.ScrollBarInfo.Maximum = 255
        ScrollBarLook1.ScrollBarArrowStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarArrowStyle.OppositeEnds
        Me.sbrTransparency.ScrollBarInfo.ScrollBarLook = ScrollBarLook1
        Me.sbrTransparency.ScrollBarInfo.SetFocusOnClick = True
        Me.sbrTransparency.Size = New System.Drawing.Size(152, 17)
        Me.sbrTransparency.TabIndex = 2
        '
        'cpkShadowColor
        '
        Me.cpkShadowColor.Color = System.Drawing.Color.Empty
        Me.cpkShadowColor.Location = New System.Drawing.Point(104, 40)
        Me.cpkShadowColor.Name = "cpkShadowColor"
        Me.cpkShadowColor.Size = New System.Drawing.Size(48, 21)
        Me.cpkShadowColor.TabIndex = 1
        '
        'UltraLabel6
        '
        Appearance8.ForeColor = System.Drawing.Color.Firebrick
        Appearance8.TextHAlign = Infragistics.Win.HAlign.Center
        Appearance8.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel6.Appearance = Appearance8
        Me.UltraLabel6.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel6.Location = New System.Drawing.Point(8, 112)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(264, 23)
        Me.UltraLabel6.TabIndex = 22
        Me.UltraLabel6.Text = "Shadow Transparency cannot be undone"
        '
        'UltraLabel5
        '
        Me.UltraLabel5.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraLabel5.Location = New System.Drawing.Point(8, 104)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(264, 2)
        Me.UltraLabel5.TabIndex = 21
        '
        'ShadowPropertiesControl
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Name = "ShadowPropertiesControl"
        Me.Size = New System.Drawing.Size(280, 176)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        CType(Me.txtYOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtXOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cpkShadowColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel

End Class
