Partial Public Class TextBackgroundPropertiesControl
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
    Friend WithEvents chkShowBorder As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents nudBorderThickness As System.Windows.Forms.NumericUpDown
    Friend WithEvents cpkBorderColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents cpkBackgroundColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents cmdTransparentBackground As Infragistics.Win.Misc.UltraButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(TextBackgroundPropertiesControl))
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.cmdTransparentBackground = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.nudBorderThickness = New System.Windows.Forms.NumericUpDown
        Me.cpkBorderColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker
        Me.chkShowBorder = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.cpkBackgroundColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.nudBorderThickness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cpkBorderColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cpkBackgroundColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraGroupBox1
        '
        Appearance1.AlphaLevel = CType(128, Short)
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGroupBox1.Appearance = Appearance1
        Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSoft
        Me.UltraGroupBox1.Controls.Add(Me.cmdTransparentBackground)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel3)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel2)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel1)
        Me.UltraGroupBox1.Controls.Add(Me.nudBorderThickness)
        Me.UltraGroupBox1.Controls.Add(Me.cpkBorderColor)
        Me.UltraGroupBox1.Controls.Add(Me.chkShowBorder)
        Me.UltraGroupBox1.Controls.Add(Me.cpkBackgroundColor)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(296, 104)
        Me.UltraGroupBox1.SupportThemes = False
        Me.UltraGroupBox1.TabIndex = 0
        '
        'cmdTransparentBackground
        '
        Me.cmdTransparentBackground.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.cmdTransparentBackground.Location = New System.Drawing.Point(176, 8)
        Me.cmdTransparentBackground.Name = "cmdTransparentBackground"
        Me.cmdTransparentBackground.Size = New System.Drawing.Size(112, 23)
        Me.cmdTransparentBackground.TabIndex = 19
        Me.cmdTransparentBackground.Text = "Transparent"
        '
        'UltraLabel3
        '
        Appearance2.FontData.Name = "Trebuchet MS"
        Appearance2.TextHAlign = Infragistics.Win.HAlign.Center
        Appearance2.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel3.Appearance = Appearance2
        Me.UltraLabel3.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel3.Location = New System.Drawing.Point(176, 72)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(56, 23)
        Me.UltraLabel3.TabIndex = 6
        Me.UltraLabel3.Text = "Thickness"
        '
        'UltraLabel2
        '
        Appearance3.FontData.Name = "Trebuchet MS"
        Appearance3.TextHAlign = Infragistics.Win.HAlign.Center
        Appearance3.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel2.Appearance = Appearance3
        Me.UltraLabel2.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel2.Location = New System.Drawing.Point(40, 72)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(72, 23)
        Me.UltraLabel2.TabIndex = 5
        Me.UltraLabel2.Text = "Border Color"
        '
        'UltraLabel1
        '
        Appearance4.FontData.Name = "Trebuchet MS"
        Appearance4.TextHAlign = Infragistics.Win.HAlign.Center
        Appearance4.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel1.Appearance = Appearance4
        Me.UltraLabel1.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel1.Location = New System.Drawing.Point(8, 8)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.TabIndex = 4
        Me.UltraLabel1.Text = "Background Color"
        '
        'nudBorderThickness
        '
        Me.nudBorderThickness.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudBorderThickness.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.nudBorderThickness.Location = New System.Drawing.Point(240, 72)
        Me.nudBorderThickness.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudBorderThickness.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudBorderThickness.Name = "nudBorderThickness"
        Me.nudBorderThickness.Size = New System.Drawing.Size(48, 20)
        Me.nudBorderThickness.TabIndex = 3
        Me.nudBorderThickness.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cpkBorderColor
        '
        Me.cpkBorderColor.Color = System.Drawing.Color.Empty
        Me.cpkBorderColor.Location = New System.Drawing.Point(120, 72)
        Me.cpkBorderColor.Name = "cpkBorderColor"
        Me.cpkBorderColor.Size = New System.Drawing.Size(48, 21)
        Me.cpkBorderColor.TabIndex = 2
        '
        'chkShowBorder
        '
        Appearance5.FontData.Name = "Trebuchet MS"
        Me.chkShowBorder.Appearance = Appearance5
        Me.chkShowBorder.BackColor = System.Drawing.Color.Transparent
        Me.chkShowBorder.Location = New System.Drawing.Point(16, 40)
        Me.chkShowBorder.Name = "chkShowBorder"
        Me.chkShowBorder.TabIndex = 1
        Me.chkShowBorder.Text = "Show Border"
        '
        'cpkBackgroundColor
        '
        Me.cpkBackgroundColor.Color = System.Drawing.Color.Empty
        Me.cpkBackgroundColor.Location = New System.Drawing.Point(120, 8)
        Me.cpkBackgroundColor.Name = "cpkBackgroundColor"
        Me.cpkBackgroundColor.Size = New System.Drawing.Size(48, 21)
        Me.cpkBackgroundColor.TabIndex = 0
        '
        'TextBackgroundPropertiesControl
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Name = "TextBackgroundPropertiesControl"
        Me.Size = New System.Drawing.Size(296, 104)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        CType(Me.nudBorderThickness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cpkBorderColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cpkBackgroundColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
