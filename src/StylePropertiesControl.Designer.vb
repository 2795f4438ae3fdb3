Partial Class StylePropertiesControl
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
    Friend WithEvents gbxStyleProperties As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cpkOutlineColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cpkFromColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents cpkToColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents lblTo As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents sbrTransparency As Infragistics.Win.UltraWinScrollBar.UltraScrollBar
    Friend WithEvents cmbFillStyles As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents nudOutlineThickness As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdTransparentOutline As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ScrollBarLook2 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook
        Me.gbxStyleProperties = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.cmdTransparentOutline = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.lblTo = New Infragistics.Win.Misc.UltraLabel
        Me.cpkToColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker
        Me.cpkFromColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker
        Me.cmbFillStyles = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.cpkOutlineColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.nudOutlineThickness = New System.Windows.Forms.NumericUpDown
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.sbrTransparency = New Infragistics.Win.UltraWinScrollBar.UltraScrollBar
        CType(Me.gbxStyleProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxStyleProperties.SuspendLayout()
        CType(Me.cpkToColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cpkFromColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbFillStyles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cpkOutlineColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOutlineThickness, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxStyleProperties
        '
        Appearance8.AlphaLevel = CType(128, Short)
        Appearance8.BackColor = System.Drawing.Color.White
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer))
        Appearance8.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.gbxStyleProperties.Appearance = Appearance8
        Me.gbxStyleProperties.BackColor = System.Drawing.Color.Transparent
        Me.gbxStyleProperties.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.FCS
        Me.gbxStyleProperties.Controls.Add(Me.UltraLabel6)
        Me.gbxStyleProperties.Controls.Add(Me.UltraLabel5)
        Me.gbxStyleProperties.Controls.Add(Me.cmdTransparentOutline)
        Me.gbxStyleProperties.Controls.Add(Me.UltraLabel4)
        Me.gbxStyleProperties.Controls.Add(Me.lblTo)
        Me.gbxStyleProperties.Controls.Add(Me.cpkToColor)
        Me.gbxStyleProperties.Controls.Add(Me.cpkFromColor)
        Me.gbxStyleProperties.Controls.Add(Me.cmbFillStyles)
        Me.gbxStyleProperties.Controls.Add(Me.UltraLabel2)
        Me.gbxStyleProperties.Controls.Add(Me.cpkOutlineColor)
        Me.gbxStyleProperties.Controls.Add(Me.UltraLabel1)
        Me.gbxStyleProperties.Controls.Add(Me.nudOutlineThickness)
        Me.gbxStyleProperties.Controls.Add(Me.UltraLabel3)
        Me.gbxStyleProperties.Controls.Add(Me.sbrTransparency)
        Me.gbxStyleProperties.Location = New System.Drawing.Point(0, 0)
        Me.gbxStyleProperties.Name = "gbxStyleProperties"
        Me.gbxStyleProperties.Size = New System.Drawing.Size(360, 144)
        Me.gbxStyleProperties.SupportThemes = False
        Me.gbxStyleProperties.TabIndex = 0
        '
        'UltraLabel6
        '
        Appearance10.ForeColor = System.Drawing.Color.Firebrick
        Appearance10.TextHAlign = Infragistics.Win.HAlign.Center
        Appearance10.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel6.Appearance = Appearance10
        Me.UltraLabel6.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel6.Location = New System.Drawing.Point(16, 48)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(336, 23)
        Me.UltraLabel6.TabIndex = 20
        Me.UltraLabel6.Text = "Fill Style and Transparency cannot be undone"
        '
        'UltraLabel5
        '
        Me.UltraLabel5.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Etched
        Me.UltraLabel5.Location = New System.Drawing.Point(8, 40)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(344, 2)
        Me.UltraLabel5.TabIndex = 19
        '
        'cmdTransparentOutline
        '
        Me.cmdTransparentOutline.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.cmdTransparentOutline.Location = New System.Drawing.Point(264, 8)
        Me.cmdTransparentOutline.Name = "cmdTransparentOutline"
        Me.cmdTransparentOutline.Size = New System.Drawing.Size(88, 23)
        Me.cmdTransparentOutline.TabIndex = 18
        Me.cmdTransparentOutline.Text = "Transparent"
        '
        'UltraLabel4
        '
        Appearance11.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance11.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel4.Appearance = Appearance11
        Me.UltraLabel4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel4.Location = New System.Drawing.Point(8, 112)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(80, 23)
        Me.UltraLabel4.TabIndex = 17
        Me.UltraLabel4.Text = "Transparency"
        '
        'lblTo
        '
        Appearance12.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance12.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.lblTo.Appearance = Appearance12
        Me.lblTo.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.Location = New System.Drawing.Point(272, 80)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(16, 23)
        Me.lblTo.TabIndex = 16
        Me.lblTo.Text = "to"
        Me.lblTo.Visible = False
        '
        'cpkToColor
        '
        Me.cpkToColor.Color = System.Drawing.Color.Empty
        Me.cpkToColor.Location = New System.Drawing.Point(304, 80)
        Me.cpkToColor.Name = "cpkToColor"
        Me.cpkToColor.Size = New System.Drawing.Size(48, 21)
        Me.cpkToColor.TabIndex = 15
        Me.cpkToColor.Visible = False
        '
        'cpkFromColor
        '
        Me.cpkFromColor.Color = System.Drawing.Color.Empty
        Me.cpkFromColor.Location = New System.Drawing.Point(208, 80)
        Me.cpkFromColor.Name = "cpkFromColor"
        Me.cpkFromColor.Size = New System.Drawing.Size(48, 21)
        Me.cpkFromColor.TabIndex = 14
        '
        'cmbFillStyles
        '
        Me.cmbFillStyles.DisplayMember = ""
        Me.cmbFillStyles.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFillStyles.LimitToList = True
        Me.cmbFillStyles.Location = New System.Drawing.Point(72, 80)
        Me.cmbFillStyles.Name = "cmbFillStyles"
        Me.cmbFillStyles.Size = New System.Drawing.Size(128, 22)
        Me.cmbFillStyles.TabIndex = 13
        Me.cmbFillStyles.ValueMember = ""
        '
        'UltraLabel2
        '
        Appearance13.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance13.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel2.Appearance = Appearance13
        Me.UltraLabel2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel2.Location = New System.Drawing.Point(8, 80)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(56, 23)
        Me.UltraLabel2.TabIndex = 12
        Me.UltraLabel2.Text = "Fill Style"
        '
        'cpkOutlineColor
        '
        Me.cpkOutlineColor.Color = System.Drawing.Color.White
        Me.cpkOutlineColor.Location = New System.Drawing.Point(208, 8)
        Me.cpkOutlineColor.Name = "cpkOutlineColor"
        Me.cpkOutlineColor.Size = New System.Drawing.Size(48, 21)
        Me.cpkOutlineColor.TabIndex = 11
        Me.cpkOutlineColor.Text = "White"
        '
        'UltraLabel1
        '
        Appearance14.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance14.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel1.Appearance = Appearance14
        Me.UltraLabel1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(176, 8)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(32, 23)
        Me.UltraLabel1.TabIndex = 10
        Me.UltraLabel1.Text = "Color"
        '
        'nudOutlineThickness
        '
        Me.nudOutlineThickness.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudOutlineThickness.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.nudOutlineThickness.ForeColor = System.Drawing.Color.Black
        Me.nudOutlineThickness.Location = New System.Drawing.Point(120, 8)
        Me.nudOutlineThickness.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudOutlineThickness.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudOutlineThickness.Name = "nudOutlineThickness"
        Me.nudOutlineThickness.Size = New System.Drawing.Size(40, 20)
        Me.nudOutlineThickness.TabIndex = 9
        Me.nudOutlineThickness.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UltraLabel3
        '
        Appearance15.TextHAlign = Infragistics.Win.HAlign.Right
        Appearance15.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel3.Appearance = Appearance15
        Me.UltraLabel3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel3.Location = New System.Drawing.Point(8, 8)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(104, 23)
        Me.UltraLabel3.TabIndex = 7
        Me.UltraLabel3.Text = "Outline Thickness"
        '
        'sbrTransparency
        '
        Me.sbrTransparency.Location = New System.Drawing.Point(96, 112)
        Me.sbrTransparency.Name = "sbrTransparency"
        Me.sbrTransparency.NonAutoSize = New System.Drawing.Size(80, 17)
        Me.sbrTransparency.ScrollBarInfo.Enabled = True
        Me.sbrTransparency.ScrollBarInfo.Maximum = 255
        ScrollBarLook2.ScrollBarArrowStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarArrowStyle.NextAndPreviousButtons
        Me.sbrTransparency.ScrollBarInfo.ScrollBarLook = ScrollBarLook2
        Me.sbrTransparency.ScrollBarInfo.SetFocusOnClick = True
        Me.sbrTransparency.ScrollBarInfo.Value = 255
        Me.sbrTransparency.Size = New System.Drawing.Size(256, 17)
        Me.sbrTransparency.TabIndex = 9
        '
        'StylePropertiesControl
        '
        Me.Controls.Add(Me.gbxStyleProperties)
        Me.Name = "StylePropertiesControl"
        Me.Size = New System.Drawing.Size(360, 144)
        CType(Me.gbxStyleProperties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxStyleProperties.ResumeLayout(False)
        CType(Me.cpkToColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cpkFromColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbFillStyles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cpkOutlineColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOutlineThickness, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
