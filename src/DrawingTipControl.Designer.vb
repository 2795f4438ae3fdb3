Partial Class DrawingTipControl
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

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
	Friend WithEvents lblDrawingTip As Infragistics.Win.Misc.UltraLabel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(DrawingTipControl))
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.lblDrawingTip = New Infragistics.Win.Misc.UltraLabel
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraGroupBox1
        '
        Appearance1.AlphaLevel = CType(128, Short)
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGroupBox1.Appearance = Appearance1
        Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Style3D
        Me.UltraGroupBox1.Controls.Add(Me.lblDrawingTip)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(272, 168)
        Me.UltraGroupBox1.SupportThemes = False
        Me.UltraGroupBox1.TabIndex = 0
        '
        'lblDrawingTip
        '
        Appearance2.FontData.Name = "Trebuchet MS"
        Appearance2.TextHAlign = Infragistics.Win.HAlign.Center
        Appearance2.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.lblDrawingTip.Appearance = Appearance2
        Me.lblDrawingTip.BackColor = System.Drawing.Color.Transparent
        Me.lblDrawingTip.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Dashed
        Me.lblDrawingTip.Location = New System.Drawing.Point(8, 8)
        Me.lblDrawingTip.Name = "lblDrawingTip"
        Me.lblDrawingTip.Size = New System.Drawing.Size(256, 152)
        Me.lblDrawingTip.TabIndex = 0
        '
        'DrawingTipControl
        '
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Name = "DrawingTipControl"
        Me.Size = New System.Drawing.Size(272, 168)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
