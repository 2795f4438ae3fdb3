Partial Class UnfilledStylePropertiesControl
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

    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents nudOutlineThickness As System.Windows.Forms.NumericUpDown
    Friend WithEvents cpkOutlineColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UnfilledStylePropertiesControl))
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.cpkOutlineColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.nudOutlineThickness = New System.Windows.Forms.NumericUpDown
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.cpkOutlineColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOutlineThickness, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraGroupBox1
        '
        Appearance1.AlphaLevel = CType(128, Short)
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(215, Byte), CType(215, Byte), CType(215, Byte))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Me.UltraGroupBox1.Appearance = Appearance1
        Me.UltraGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedSoft
        Me.UltraGroupBox1.Controls.Add(Me.cpkOutlineColor)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel1)
        Me.UltraGroupBox1.Controls.Add(Me.nudOutlineThickness)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel3)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(256, 40)
        Me.UltraGroupBox1.SupportThemes = False
        Me.UltraGroupBox1.TabIndex = 0
        '
        'cpkOutlineColor
        '
        Me.cpkOutlineColor.Color = System.Drawing.Color.White
        Me.cpkOutlineColor.Location = New System.Drawing.Point(200, 9)
        Me.cpkOutlineColor.Name = "cpkOutlineColor"
        Me.cpkOutlineColor.Size = New System.Drawing.Size(48, 21)
        Me.cpkOutlineColor.TabIndex = 15
        Me.cpkOutlineColor.Text = "White"
        '
        'UltraLabel1
        '
        Appearance2.TextHAlign = Infragistics.Win.HAlign.Center
        Appearance2.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel1.Appearance = Appearance2
        Me.UltraLabel1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(160, 9)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(32, 23)
        Me.UltraLabel1.TabIndex = 14
        Me.UltraLabel1.Text = "Color"
        '
        'nudOutlineThickness
        '
        Me.nudOutlineThickness.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudOutlineThickness.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.nudOutlineThickness.ForeColor = System.Drawing.Color.Black
        Me.nudOutlineThickness.Location = New System.Drawing.Point(112, 9)
        Me.nudOutlineThickness.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudOutlineThickness.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudOutlineThickness.Name = "nudOutlineThickness"
        Me.nudOutlineThickness.Size = New System.Drawing.Size(40, 20)
        Me.nudOutlineThickness.TabIndex = 13
        Me.nudOutlineThickness.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UltraLabel3
        '
        Appearance3.TextHAlign = Infragistics.Win.HAlign.Center
        Appearance3.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel3.Appearance = Appearance3
        Me.UltraLabel3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel3.Location = New System.Drawing.Point(0, 9)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(104, 23)
        Me.UltraLabel3.TabIndex = 12
        Me.UltraLabel3.Text = "Outline Thickness"
        '
        'UnfilledStylePropertiesControl
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Name = "UnfilledStylePropertiesControl"
        Me.Size = New System.Drawing.Size(256, 40)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        CType(Me.cpkOutlineColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOutlineThickness, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
